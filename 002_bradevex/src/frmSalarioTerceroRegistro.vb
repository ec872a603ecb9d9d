''' <summary>
''' Edits one person's yearly salary record in nom_salario_tercero: it finds the person, derives
''' hourly and daily pay from the monthly salary, resolves budget and accounting codes to account
''' names, and saves. Choosing a section in cboSeccion loads the health, pension and severance
''' combos for that section and year and clears the person, so the section must be set before the
''' person is looked up. Each code box looks up its name as the user types, and f_blnDatosCorrectos
''' accepts only filled name boxes, so a code counts only once the database has resolved it. Saving
''' inserts or updates depending on the global g_blnEditando, inside one transaction held in g_Tran.
''' That transaction also writes the maternity flag to tercero, and btnAceptar_Click rolls it back
''' when the shared error helper reports a failure.
''' </summary>
Public Class frmSalarioTerceroRegistro
    ''' <summary>
    ''' Daily salary (monthly salary / 30), kept outside the controls because no text box shows it.
    ''' Only txtValorSalario_Leave sets it, and both the INSERT and the UPDATE write it. If the
    ''' salary is zero, the previous value stays.
    ''' </summary>
    Friend m_dblValorDiaSalario As Double

    ''' <summary>
    ''' Checks the fields in screen order and stops at the first failure, showing a message and
    ''' moving focus to the control to fix. Return Nothing in a Boolean function gives False, which
    ''' is what btnAceptar_Click tests for.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        ' The name box is filled only when txtIdentificacion_TextChanged finds exactly one
        ' matching person, so an empty name means the identification did not resolve. That is why
        ' focus goes to the identification box.
        If Trim(txtNombre.Text) = "" Then
            MsgBox("Debe ingresar una identificación de una persona que pertenezca a nómina.", MsgBoxStyle.Information, g_strApp)
            txtIdentificacion.Focus()
            Return Nothing
        End If

        ' Days worked must be numeric and not negative; zero passes. Together with the next check,
        ' the accepted range is 0 to 30.
        If Not IsNumeric(txtDiasTrabajados.Text) OrElse pg.f_Val(txtDiasTrabajados.Text) < 0 Then
            MsgBox("Debe ingresar los dias trabajados.", MsgBoxStyle.Information, g_strApp)
            txtDiasTrabajados.Focus()
            Return Nothing
        End If

        If pg.f_Val(txtDiasTrabajados.Text) > 30 Then
            MsgBox("El máximo para los días trabajados es 30.", MsgBoxStyle.Information, g_strApp)
            txtDiasTrabajados.Focus()
            Return Nothing
        End If

        ' An empty Text means no entity was chosen, or the section has no entities for the current
        ' year.
        If cboAporteSalud.Text = "" Then
            MsgBox("Debe seleccionar la entidad donde aporta salud el empleado.", MsgBoxStyle.Information, g_strApp)
            cboAporteSalud.Focus()
            Return Nothing
        End If

        If cboAportePension.Text = "" Then
            MsgBox("Debe seleccionar la entidad donde aporta pensión el empleado.", MsgBoxStyle.Information, g_strApp)
            cboAportePension.Focus()
            Return Nothing
        End If

        If cboAporteCesantias.Text = "" Then
            MsgBox("Debe seleccionar el fondo de cesantías del empleado.", MsgBoxStyle.Information, g_strApp)
            cboAporteCesantias.Focus()
            Return Nothing
        End If

        ' The name box is tested instead of the code box. Names are filled only when a lookup
        ' finds exactly one postable account for g_intAño, so a typed but unknown code still fails
        ' here.
        If txtCuentaPresupuesto.Text = "" Then
            MsgBox("Debe ingresar una cuenta de presupuesto para el salario.", MsgBoxStyle.Information, g_strApp)
            txtCodigoPresupuesto.Focus()
            Return Nothing
        End If

        If txtCuentaDebitoCausacion.Text = "" Then
            MsgBox("Debe ingresar una cuenta contabilidad para el salario.", MsgBoxStyle.Information, g_strApp)
            txtCodigoDebitoCausacion.Focus()
            Return Nothing
        End If

        If txtCuentaCreditoCausacion.Text = "" Then
            MsgBox("Debe ingresar una cuenta contabilidad para el salario.", MsgBoxStyle.Information, g_strApp)
            txtCodigoCreditoCausacion.Focus()
            Return Nothing
        End If

        If txtCuentaBanco.Text = "" Then
            MsgBox("Debe ingresar una cuenta contabilidad para el salario.", MsgBoxStyle.Information, g_strApp)
            txtCodigoBanco.Focus()
            Return Nothing
        End If
      
        ' Applies only when a salary is entered. The maximum discount must then be strictly below
        ' the salary. For example, salary 1,000,000 with discount 1,000,000 is rejected, while
        ' 999,999 passes. A zero salary skips the check.
        If pg.f_Val(txtValorSalario.Text) > 0 AndAlso _
                pg.f_Val(txtValorSalario.Text) <= pg.f_Val(txtValorMaximoDescuento.Text) Then

            MsgBox("El valor del máximo descuento no puede ser mayo que el valor del salario básico.", MsgBoxStyle.Information, g_strApp)
            txtValorMaximoDescuento.Focus()
            Return Nothing
        End If

        Return True
    End Function
    ''' <summary>
    ''' Writes the record and the maternity flag in one transaction, commits, then closes the form
    ''' and returns True. There is no local error handler, so any failure goes up to
    ''' btnAceptar_Click. If the form closes, the FormClosed handler disposes it.
    ''' </summary>
    Private Function Guardar_Salario_Tercero() As Boolean
        Dim blnGuardar As Boolean = True
        Select Case g_blnEditando
            Case False
                Dim strMaternidad As String

                ' The flag is "SI" only when the box is both checked and enabled; a checked but
                ' disabled box stores the other value.
                If chkmaternidad.CheckState = CheckState.Checked And chkmaternidad.Enabled = True Then
                    strMaternidad = "SI"
                Else
                    strMaternidad = "N0"

                End If

                g_Tran = cn.BeginTransaction
                ' Runs before the salary write on the same transaction, so a failure in the salary
                ' statement also rolls back this flag.
                SqlS.f_intSQL("UPDATE tercero SET tip_personal ='" & strMaternidad & "'WHERE cod_ter = '" & Replace(txtCodigo.Text, "'", "''") & "'", cn, g_Tran)

                ' The next ide_salario is read with f_strMaximoMas1 on this same transaction, just
                ' before the insert. Any error goes to the fin label in btnAceptar_Click, which
                ' hands g_Tran to SqlS.DeshacerTransaccion.
                'insertar
                SqlS.f_intSQL("INSERT INTO nom_salario_tercero (ide_salario, cod_tercero, año_salario, val_salario, dia_trabajados, val_dia_salario, val_hora_salario, val_maximo_descuento, cod_cuenta_presupuesto, nom_cuenta_presupuesto, cod_cuenta_debito_causacion, nom_cuenta_debito_causacion, cod_cuenta_credito_causacion, nom_cuenta_credito_causacion, cod_cuenta_banco_pago, nom_cuenta_banco_pago, ide_entidad_aporte_salud, ide_entidad_aporte_pension, ide_aporte_cesantias) " & _
                "VALUES ('" & SqlS.f_strMaximoMas1("nom_salario_tercero", "ide_salario", cn, g_Tran) & "','" & _
                Replace(txtCodigo.Text, "'", "''") & "','" & _
                g_intAño & "','" & _
                Str(txtValorSalario.Text) & "','" & _
                Replace(txtDiasTrabajados.Text, "'", "''") & "','" & _
                Str(m_dblValorDiaSalario) & "','" & _
                Str(txtValorHoraSalario.Text) & "','" & _
                Str(txtValorMaximoDescuento.Text) & "','" & _
                Replace(txtCodigoPresupuesto.Text, "'", "''") & "','" & _
                Replace(txtCuentaPresupuesto.Text, "'", "''") & "','" & _
                Replace(txtCodigoDebitoCausacion.Text, "'", "''") & "','" & _
                Replace(txtCuentaDebitoCausacion.Text, "'", "''") & "','" & _
                Replace(txtCodigoCreditoCausacion.Text, "'", "''") & "','" & _
                Replace(txtCuentaCreditoCausacion.Text, "'", "''") & "','" & _
                Replace(txtCodigoBanco.Text, "'", "''") & "','" & _
                Replace(txtCuentaBanco.Text, "'", "''") & "','" & _
                pg.ItemData(cboAporteSalud) & "','" & _
                pg.ItemData(cboAportePension) & "','" & _
                pg.ItemData(cboAporteCesantias) & "')", cn, g_Tran)


                ' Commits only after both statements succeed.
                g_Tran.Commit()

            ' Editing branch: it writes the same columns as the insert, except the id and
            ' año_salario, which stay as stored.
            Case True

                Dim strMaternidad As String

                If chkmaternidad.CheckState = CheckState.Checked And chkmaternidad.Enabled = True Then

                    strMaternidad = "SI"

                Else
                    strMaternidad = "N0"

                End If

                g_Tran = cn.BeginTransaction
                ' Same maternity update as the insert branch, again inside the transaction opened
                ' just before.
                SqlS.f_intSQL("UPDATE tercero SET tip_personal ='" & strMaternidad & "'WHERE cod_ter = '" & Replace(txtCodigo.Text, "'", "''") & "'", cn, g_Tran)

                ' Str always uses a period as the decimal separator, so the numeric values do not
                ' depend on the user's regional settings. The row to update is the current row of
                ' the grid on frmSalarioTercero, so that grid must still have a selected row when
                ' the user saves.
                SqlS.f_intSQL("UPDATE nom_salario_tercero SET cod_tercero ='" & Replace(txtCodigo.Text, "'", "''") & "', " & _
                        "val_salario ='" & Str(txtValorSalario.Text) & "', " & _
                        "val_hora_salario ='" & Str(txtValorHoraSalario.Text) & "', " & _
                        "val_maximo_descuento ='" & Str(txtValorMaximoDescuento.Text) & "', " & _
                        "dia_trabajados ='" & Replace(txtDiasTrabajados.Text, "'", "''") & "', " & _
                        "val_dia_salario ='" & Str(m_dblValorDiaSalario) & "', " & _
                        "cod_cuenta_presupuesto ='" & Replace(txtCodigoPresupuesto.Text, "'", "''") & "', " & _
                        "nom_cuenta_presupuesto ='" & Replace(txtCuentaPresupuesto.Text, "'", "''") & "', " & _
                        "cod_cuenta_debito_causacion ='" & Replace(txtCodigoDebitoCausacion.Text, "'", "''") & "', " & _
                        "nom_cuenta_debito_causacion ='" & Replace(txtCuentaDebitoCausacion.Text, "'", "''") & "', " & _
                        "cod_cuenta_credito_causacion ='" & Replace(txtCodigoCreditoCausacion.Text, "'", "''") & "', " & _
                        "nom_cuenta_credito_causacion ='" & Replace(txtCuentaCreditoCausacion.Text, "'", "''") & "', " & _
                        "cod_cuenta_banco_pago ='" & Replace(txtCodigoBanco.Text, "'", "''") & "', " & _
                        "nom_cuenta_banco_pago ='" & Replace(txtCuentaBanco.Text, "'", "''") & "', " & _
                        "ide_entidad_aporte_salud ='" & pg.ItemData(cboAporteSalud) & "', " & _
                        "ide_entidad_aporte_pension ='" & pg.ItemData(cboAportePension) & "', " & _
                        "ide_aporte_cesantias ='" & pg.ItemData(cboAporteCesantias) & "' " & _
               "WHERE ide_salario ='" & frmSalarioTercero.dgvSalarioPersonal.Rows(frmSalarioTercero.dgvSalarioPersonal.CurrentRow.Index).Cells("ide_salario").Value & "'", cn, g_Tran)
                g_Tran.Commit()
        End Select

        ' Closing here raises FormClosed, which disposes the form, before the caller sets
        ' DialogResult.
        Me.Close()
        Return True
    End Function
    ''' <summary>
    ''' Validates first, then asks for confirmation, and only then arms the error handler.
    ''' Validation and the prompt run outside the rollback path.
    ''' </summary>
    Private Sub btnAceptar_Click(sender As System.Object, e As System.EventArgs) Handles btnAceptar.Click
        If f_blnDatosCorrectos() = False Then Exit Sub
        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp) = MsgBoxResult.No Then Exit Sub

        On Error GoTo fin
        If Guardar_Salario_Tercero() = True Then Me.DialogResult = Windows.Forms.DialogResult.OK
' The success path also falls through to fin. The rollback happens only when pg.f_blnError reports
' an error, so the transaction is undone only after a failed statement.
fin:
        Dim strMsg As String = ""
        If pg.f_blnError(strMsg) = True Then
            SqlS.DeshacerTransaccion(g_Tran)
        End If
    End Sub
    Private Sub frm_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Disposing on close means each opening of the form needs a new instance.
        Me.Dispose()
    End Sub

    Private Sub frm_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        ' Resume Next lets the form open even if an icon resource cannot be loaded. GoTo 0 then
        ' turns that off again.
        On Error Resume Next

        btnAceptar.Image = My.Resources.Recursos.guardar16
        btnCancelar.Image = My.Resources.Recursos.cancelar16

        On Error GoTo 0
    End Sub

    Public Sub New()

        InitializeComponent()

        ' Setting SelectedIndex to 0 raises cboSeccion_SelectedIndexChanged, which fills the three
        ' contribution combos, so they are ready before the form is shown. The table must return
        ' at least one section, or index 0 is out of range.
        SqlS.LlenarObjeto("nom_nomina_seccion", "nom_seccion", "ide_seccion", "", "nom_seccion", cboSeccion, g_strConexion, -1)
        cboSeccion.SelectedIndex = 0
    End Sub

    Private Sub btnCancelar_Click(sender As System.Object, e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub


    Private Sub btnSeleccionarCodigoPresupuesto_Click(sender As System.Object, e As System.EventArgs) Handles btnSeleccionarCodigoPresupuesto.Click
        ' The uppercase key in g_strEnviar tells the shared budget selection dialog which field
        ' asked for a code.
        g_strEnviar = UCase("Codigo Presupuesto Salario")
        frmSelCuePresupuesto.ShowDialog()
        txtCodigoDebitoCausacion.Focus()
    End Sub
    ''' <summary>
    ''' Moves the focus forward only after the code has resolved to a name; otherwise it sends the
    ''' user to the selection button.
    ''' </summary>
    Private Sub txtCodigoPresupuesto_Leave(sender As Object, e As System.EventArgs) Handles txtCodigoPresupuesto.Leave
        If txtCuentaPresupuesto.Text <> "" Then
            txtCodigoDebitoCausacion.Focus()
        Else
            btnSeleccionarCodigoPresupuesto.Focus()
        End If
    End Sub
    Private Sub txtCodigoPresupuesto_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtCodigoPresupuesto.TextChanged
        On Error GoTo fin

        ' An empty code clears the account name and exits.
        If txtCodigoPresupuesto.Text = "" Then
            txtCuentaPresupuesto.Text = ""
            Exit Sub
        End If
        ' The code may match either cod_cue or cod_equivalente, limited to the working year and to
        ' accounts that accept postings (rec_mov = 'S'). The query runs on every keystroke.
        Dim dttDatos As DataTable = SqlS.f_dtDataTable( _
         "SELECT ide_presupuesto, cod_cue, cod_equivalente, nom_cue, rec_mov FROM presupuesto " & _
         "WHERE (cod_cue = '" & Replace(txtCodigoPresupuesto.Text, "'", "''") & "' OR cod_equivalente = '" & Replace(txtCodigoPresupuesto.Text, "'", "''") & "') AND anno_pre ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)

        ' Only a single match fills the name. Zero matches, or a code that matches two accounts,
        ' leaves the name empty, which then fails validation.
        If dttDatos.Rows.Count = 1 Then
            txtCuentaPresupuesto.Text = dttDatos.Rows(0).Item("nom_cue")
        Else
            txtCuentaPresupuesto.Text = ""
        End If

        pg.dtCerrar(dttDatos)
        Exit Sub

' Lookup errors are only reported through pg.f_blnError, and the name box keeps whatever it held
' before.
fin:
        Dim strMsg As String = ""
        pg.f_blnError(strMsg)
    End Sub

    Private Sub btnSeleccionarCodigoDebito_Click(sender As System.Object, e As System.EventArgs) Handles btnSeleccionarCodigoDebito.Click
        ' The same accounting dialog serves the debit, credit and bank buttons. The key set here
        ' is the only thing that tells the three requests apart.
        g_strEnviar = UCase("Codigo Debito Causacion Salario")
        frmSelCueContabilidad.ShowDialog()
        txtCodigoCreditoCausacion.Focus()
    End Sub

    Private Sub btnSeleccionarCodigoCredito_Click(sender As System.Object, e As System.EventArgs) Handles btnSeleccionarCodigoCredito.Click
        g_strEnviar = UCase("Codigo Credito Causacion Salario")
        frmSelCueContabilidad.ShowDialog()
        txtCodigoBanco.Focus()
    End Sub

    Private Sub txtValorSalario_Leave(sender As Object, e As System.EventArgs) Handles txtValorSalario.Leave
        ' Rewrites the salary as a whole number with thousands separators. Hourly pay is salary /
        ' 240 and daily pay is salary / 30. For example, 1,200,000 gives 5,000 per hour and 40,000
        ' per day. The daily figure is a formatted string converted back into the Double field.
        txtValorSalario.Text = Format(pg.f_Val(txtValorSalario.Text), "N0")

        ' A zero or non-numeric salary leaves the hourly box and the daily field as they were.
        If pg.f_Val(txtValorSalario.Text) > 0 Then
            txtValorHoraSalario.Text = Format(pg.f_Val(txtValorSalario.Text) / 240, "N0")
            m_dblValorDiaSalario = Format(pg.f_Val(txtValorSalario.Text) / 30, "N0")
        End If
    End Sub

    Private Sub txtValorMaximoDescuento_Leave(sender As Object, e As System.EventArgs) Handles txtValorMaximoDescuento.Leave
        txtValorMaximoDescuento.Text = Format(pg.f_Val(txtValorMaximoDescuento.Text), "N0")
    End Sub

    Private Sub txtCodigoDebitoCausacion_Leave(sender As Object, e As System.EventArgs) Handles txtCodigoDebitoCausacion.Leave
        If txtCuentaDebitoCausacion.Text <> "" Then
            txtCodigoCreditoCausacion.Focus()
        Else
            btnSeleccionarCodigoDebito.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Same lookup as the budget code, but in the contabilidad table and by cod_cue only. Exactly
    ''' one postable account for the year fills the name.
    ''' </summary>
    Private Sub txtCodigoDebitoCausacion_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtCodigoDebitoCausacion.TextChanged
        On Error GoTo fin

        If txtCodigoDebitoCausacion.Text = "" Then
            txtCuentaDebitoCausacion.Text = ""
            Exit Sub
        End If
        Dim dttDatos As DataTable = SqlS.f_dtDataTable( _
         "SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov FROM contabilidad " & _
         "WHERE cod_cue = '" & Replace(txtCodigoDebitoCausacion.Text, "'", "''") & "' AND anno_con ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)

        If dttDatos.Rows.Count = 1 Then
            txtCuentaDebitoCausacion.Text = dttDatos.Rows(0).Item("nom_cue")
        Else
            txtCuentaDebitoCausacion.Text = ""
        End If

        pg.dtCerrar(dttDatos)
        Exit Sub

fin:
        Dim strMsg As String = ""
        pg.f_blnError(strMsg)
    End Sub

    Private Sub txtCodigoCreditoCausacion_Leave(sender As Object, e As System.EventArgs) Handles txtCodigoCreditoCausacion.Leave
        If txtCuentaCreditoCausacion.Text <> "" Then
            txtCodigoBanco.Focus()
        Else
            btnSeleccionarCodigoCredito.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Credit account lookup, with the same rules as the debit one.
    ''' </summary>
    Private Sub txtCodigoCreditoCausacion_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtCodigoCreditoCausacion.TextChanged
        On Error GoTo fin

        If txtCodigoCreditoCausacion.Text = "" Then
            txtCuentaCreditoCausacion.Text = ""
            Exit Sub
        End If
        Dim dttDatos As DataTable = SqlS.f_dtDataTable( _
         "SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov FROM contabilidad " & _
         "WHERE cod_cue = '" & Replace(txtCodigoCreditoCausacion.Text, "'", "''") & "' AND anno_con ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)

        If dttDatos.Rows.Count = 1 Then
            txtCuentaCreditoCausacion.Text = dttDatos.Rows(0).Item("nom_cue")
        Else
            txtCuentaCreditoCausacion.Text = ""
        End If

        pg.dtCerrar(dttDatos)
        Exit Sub

fin:
        Dim strMsg As String = ""
        pg.f_blnError(strMsg)
    End Sub
    ''' <summary>
    ''' After a person is found, this recomputes the derived pay values from the salary loaded by
    ''' the lookup. It is also called on Shown when editing, so the daily value is set even if the
    ''' user never leaves the salary box.
    ''' </summary>
    Private Sub txtIdentificacion_Leave(sender As Object, e As System.EventArgs) Handles txtIdentificacion.Leave
        If txtNombre.Text <> "" Then
            txtValorMaximoDescuento.Focus()
            txtValorSalario_Leave(Nothing, Nothing)
        Else
            btnSeleccionarPersonal.Focus()
        End If
    End Sub
    Private Sub txtIdentificacion_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtIdentificacion.TextChanged
        On Error GoTo fin

        ' Matches by identification number among people whose position is current (car_actual
        ' 'S'), whose tercero status is '1', and who belong to the selected section.
        Dim dttDatos As DataTable = SqlS.f_dtDataTable( _
         "SELECT * FROM view_thu_tercero_cargo WHERE num_identificacion ='" & Replace(txtIdentificacion.Text, "'", "''") & "' AND car_actual ='S' AND est_tercero ='1' AND ide_seccion ='" & pg.ItemData(cboSeccion) & "'", g_strConexion)

        ' One match fills the name, the code and the base salary. With no match or several
        ' matches, the name and code are cleared but the salary text stays as it was.
        If dttDatos.Rows.Count = 1 Then
            txtNombre.Text = dttDatos.Rows(0).Item("nom_ter")
            txtCodigo.Text = dttDatos.Rows(0).Item("cod_ter")
            txtValorSalario.Text = dttDatos.Rows(0).Item("sal_basico")

        Else
            txtNombre.Text = ""
            txtCodigo.Text = ""

        End If

        pg.dtCerrar(dttDatos)
        Exit Sub

fin:
        Dim strMsg As String = ""
        pg.f_blnError(strMsg)

    End Sub

    Private Sub txtCodigoBanco_Leave(sender As Object, e As System.EventArgs) Handles txtCodigoBanco.Leave
        If txtCuentaBanco.Text <> "" Then
            btnAceptar.Focus()
        Else
            btnSeleccionarCodigoBanco.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Bank payment account lookup, with the same rules as the other accounting codes.
    ''' </summary>
    Private Sub txtCodigoBanco_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtCodigoBanco.TextChanged
        On Error GoTo fin

        If txtCodigoBanco.Text = "" Then
            txtCuentaBanco.Text = ""
            Exit Sub
        End If
        Dim dttDatos As DataTable = SqlS.f_dtDataTable( _
         "SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov FROM contabilidad " & _
         "WHERE cod_cue = '" & Replace(txtCodigoBanco.Text, "'", "''") & "' AND anno_con ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)

        If dttDatos.Rows.Count = 1 Then
            txtCuentaBanco.Text = dttDatos.Rows(0).Item("nom_cue")
        Else
            txtCuentaBanco.Text = ""
        End If

        pg.dtCerrar(dttDatos)
        Exit Sub

fin:
        Dim strMsg As String = ""
        pg.f_blnError(strMsg)
    End Sub
    Private Sub btnSeleccionarCodigoBanco_Click(sender As System.Object, e As System.EventArgs) Handles btnSeleccionarCodigoBanco.Click
        g_strEnviar = UCase("Codigo Banco Salario")
        frmSelCueContabilidad.ShowDialog()
        btnAceptar.Focus()
    End Sub

    Private Sub btnSeleccionarPersonal_Click(sender As System.Object, e As System.EventArgs) Handles btnSeleccionarPersonal.Click
        g_strEnviar = UCase("Codigo Tercero Salario")
        ' The selected section goes to the person dialog through its Tag. Once the dialog closes,
        ' the pay values are recomputed from whatever salary is now shown.
        frmSelTercero.Tag = pg.ItemData(cboSeccion)
        frmSelTercero.ShowDialog()
        txtValorSalario_Leave(Nothing, Nothing)
        txtValorMaximoDescuento.Focus()
    End Sub

    Private Sub cboSeccion_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboSeccion.SelectedIndexChanged
        ' Reloads all three contribution combos, filtered by the new section and g_intAño.
        ' Clearing the identification then re-runs its lookup, so no person from the previous
        ' section stays selected.
        SqlS.LlenarObjeto("nom_aporte_patronal_salud", "nom_patronal_salud", "ide_entidad", "ide_seccion ='" & pg.ItemData(cboSeccion) & "'and  año_patronal_salud = '" & g_intAño & "' ", "", cboAporteSalud, g_strConexion, -1)
        SqlS.LlenarObjeto("nom_aporte_patronal_pension", "nom_patronal_pension", "ide_entidad", "ide_seccion ='" & pg.ItemData(cboSeccion) & "'and  año_patronal_pension = '" & g_intAño & "' ", "", cboAportePension, g_strConexion, -1)
        SqlS.LlenarObjeto("nom_aporte_cesantias", "nom_aporte_cesantias", "ide_aporte_cesantias", "ide_seccion ='" & pg.ItemData(cboSeccion) & "'and  año_aporte_cesantias = '" & g_intAño & "' ", "", cboAporteCesantias, g_strConexion, -1)
        txtIdentificacion.Text = ""

    End Sub

    ''' <summary>
    ''' In edit mode, the derived values and focus are set up through the same path the user
    ''' triggers by leaving the identification box.
    ''' </summary>
    Private Sub frmSalarioTerceroRegistro_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        If g_blnEditando Then
            txtIdentificacion_Leave(txtIdentificacion, New EventArgs)

        End If
    End Sub
    Private Sub cboAporteSalud_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboAporteSalud.SelectedIndexChanged

    End Sub
    ''' <summary>
    ''' The maternity box has no live effect here; its state is read only when saving.
    ''' </summary>
    Private Sub chkmaternidad_CheckedChanged(sender As Object, e As EventArgs) Handles chkmaternidad.CheckedChanged

    End Sub
End Class
