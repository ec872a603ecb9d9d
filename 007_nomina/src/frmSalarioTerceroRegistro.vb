''' <summary>
''' Captures one person's salary record for the payroll year. The person is found by identification
''' within the chosen section, and the basic salary yields hourly and daily values. Each traditional
''' account code, typed or picked, is looked up to fill its name and its NIIF counterpart. Changing
''' the section reloads the health, pension and severance combos and clears the person. On accept,
''' f_blnDatosCorrectos must pass before Guardar_Salario_Tercero writes, in one transaction, the
''' tercero flag plus either an UPDATE of the row selected on frmSalarioTercero or an INSERT,
''' depending on g_blnEditando.
''' </summary>
Public Class frmSalarioTerceroRegistro
    ''' <summary>
    ''' Daily salary, set by txtValorSalario_Leave as salary / 30 rounded to whole units and written
    ''' to val_dia_salario on save; a zero or empty salary leaves the previous value in place.
    ''' </summary>
    Friend m_dblValorDiaSalario As Double

    ''' <summary>
    ''' Doubles each single quote so user text stays inside the single-quoted literals built below,
    ''' e.g. a'b becomes a''b.
    ''' </summary>
    Private Function f_strComillas(ByVal strValor As String) As String
        Return Replace(strValor, "'", "''")
    End Function

    ''' <summary>
    ''' Checks the fields in a fixed order and stops at the first failure, showing one message and
    ''' focusing the control to fix; the return value stays False unless every check passes.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        ' A blank name means the identification lookup found no single matching person, so focus
        ' goes back to the identification box rather than to the name.
        If Trim(txtNombre.Text) = "" Then
            MsgBox("Debe ingresar una identificación de una persona que pertenezca a nómina.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, g_strApp)
            txtIdentificacion.Focus()

        ElseIf Not IsNumeric(txtDiasTrabajados.Text) OrElse f_Val(txtDiasTrabajados.Text) < 0 Then
            MsgBox("Debe ingresar los dias trabajados.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, g_strApp)
            txtDiasTrabajados.Focus()
        ElseIf f_Val(txtDiasTrabajados.Text) > 30 Then
            MsgBox("El máximo para los días trabajados es 30.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, g_strApp)
            txtDiasTrabajados.Focus()

        ElseIf cboAporteSalud.Text = "" Then
            MsgBox("Debe seleccionar la entidad donde aporta salud el empleado.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, g_strApp)
            cboAporteSalud.Focus()

        ElseIf cboAportePension.Text = "" Then
            MsgBox("Debe seleccionar la entidad donde aporta pensión el empleado.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, g_strApp)
            cboAportePension.Focus()

        ElseIf cboAporteCesantias.Text = "" Then
            MsgBox("Debe seleccionar el fondo de cesantías del empleado.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, g_strApp)
            cboAporteCesantias.Focus()

        ElseIf txtCuentaPresupuesto.Text = "" Then
            MsgBox("Debe ingresar una cuenta de presupuesto para el salario.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, g_strApp)
            txtCodigoPresupuesto.Focus()

        ElseIf txtCuentaDebitoCausacion.Text = "" Then
            MsgBox("Debe ingresar una cuenta contabilidad para el salario.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, g_strApp)
            txtCodigoDebitoCausacion.Focus()

        ElseIf txtCuentaCreditoCausacion.Text = "" Then
            MsgBox("Debe ingresar una cuenta contabilidad para el salario.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, g_strApp)
            txtCodigoCreditoCausacion.Focus()

        ElseIf txtCuentaBanco.Text = "" Then
            MsgBox("Debe ingresar una cuenta contabilidad para el salario.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, g_strApp)
            txtCodigoBanco.Focus()

        ElseIf f_Val(txtValorSalario.Text) > 0 AndAlso f_Val(txtValorSalario.Text) <= f_Val(txtValorMaximoDescuento.Text) Then
            MsgBox("El valor del máximo descuento no puede ser mayo que el valor del salario básico.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, g_strApp)
            txtValorMaximoDescuento.Focus()

        Else
            f_blnDatosCorrectos = True
        End If
    End Function

    ''' <summary>
    ''' Runs both statements on the one transaction held in the shared g_Tran, commits, then closes
    ''' the form and returns True. If a statement raises, control leaves before Commit, and the
    ''' handler in btnAceptar_Click decides whether to roll back.
    ''' </summary>
    Private Function Guardar_Salario_Tercero() As Boolean
        Dim mtipo_personal As String
        Select Case g_blnEditando
            Case True
                ' tip_personal gets "SI" only when the checkbox is both checked and enabled.
                If chkmaternidad.CheckState = CheckState.Checked And chkmaternidad.Enabled = True Then
                    mtipo_personal = "SI"
                Else
                    mtipo_personal = "N0"
                End If

                ' g_Tran is global, and the error path in btnAceptar_Click rolls back through this
                ' same reference.
                g_Tran = cn.BeginTransaction
                f_intSQL("UPDATE tercero SET tip_personal ='" & mtipo_personal & "'WHERE cod_ter = '" & f_strComillas(txtCodigo.Text) & "'", cn, g_Tran)
                ' The row updated is whichever row is current in frmSalarioTercero's grid, so that
                ' grid must keep the edited record selected while this form is open; an edit
                ' leaves año_salario unchanged.
                f_intSQL("UPDATE nom_salario_tercero SET cod_tercero ='" & f_strComillas(txtCodigo.Text) & _
                                                        "', val_salario ='" & Str(txtValorSalario.Text) & _
                                                        "', val_hora_salario ='" & Str(txtValorHoraSalario.Text) & _
                                                        "', val_maximo_descuento ='" & Str(txtValorMaximoDescuento.Text) & _
                                                        "', dia_trabajados ='" & f_strComillas(txtDiasTrabajados.Text) & _
                                                        "', val_dia_salario ='" & Str(m_dblValorDiaSalario) & _
                                                        "', cod_cuenta_presupuesto ='" & f_strComillas(txtCodigoPresupuesto.Text) & _
                                                        "', nom_cuenta_presupuesto ='" & f_strComillas(txtCuentaPresupuesto.Text) & _
                                                        "', cod_cuenta_debito_causacion ='" & f_strComillas(txtCodigoDebitoCausacion.Text) & _
                                                        "', nom_cuenta_debito_causacion ='" & f_strComillas(txtCuentaDebitoCausacion.Text) & _
                                                        "', cod_cuenta_credito_causacion ='" & f_strComillas(txtCodigoCreditoCausacion.Text) & _
                                                        "', nom_cuenta_credito_causacion ='" & f_strComillas(txtCuentaCreditoCausacion.Text) & _
                                                        "', cod_cuenta_banco_pago ='" & f_strComillas(txtCodigoBanco.Text) & _
                                                        "', nom_cuenta_banco_pago ='" & f_strComillas(txtCuentaBanco.Text) & _
                                                        "', cod_cuenta_debito_causacion_niif ='" & f_strComillas(txtCodigoDebitoCausacionniif.Text) & _
                                                        "', nom_cuenta_debito_causacion_niif ='" & f_strComillas(txtCuentaDebitoCausacionniif.Text) & _
                                                        "', cod_cuenta_credito_causacion_niif ='" & f_strComillas(txtCodigoCreditoCausacionniif.Text) & _
                                                        "', nom_cuenta_credito_causacion_niif ='" & f_strComillas(txtCuentaCreditoCausacionniif.Text) & _
                                                        "', cod_cuenta_banco_pago_niif ='" & f_strComillas(txtCodigoBanconiif.Text) & _
                                                        "', nom_cuenta_banco_pago_niif ='" & f_strComillas(txtCuentaBanconiif.Text) & _
                                                        "', ide_entidad_aporte_salud ='" & ItemData(cboAporteSalud) & _
                                                        "', ide_entidad_aporte_pension ='" & ItemData(cboAportePension) & _
                                                        "', ide_aporte_cesantias ='" & ItemData(cboAporteCesantias) & _
                                                        "' WHERE ide_salario ='" & frmSalarioTercero.dgvSalarioPersonal.Rows(frmSalarioTercero.dgvSalarioPersonal.CurrentRow.Index).Cells("ide_salario").Value & "'", cn, g_Tran)
                g_Tran.Commit()
            Case False
                If chkmaternidad.CheckState = CheckState.Checked And chkmaternidad.Enabled = True Then
                    mtipo_personal = "SI"
                Else
                    mtipo_personal = "N0"
                End If
                g_Tran = cn.BeginTransaction
                f_intSQL("UPDATE tercero SET tip_personal ='" & mtipo_personal & "'WHERE cod_ter = '" & f_strComillas(txtCodigo.Text) & "'", cn, g_Tran)
                ' The new ide_salario comes from f_strMaximoMas1, called on the same connection
                ' and transaction, and the record is stamped with the global payroll year
                ' g_intAño.
                f_intSQL("INSERT INTO nom_salario_tercero (ide_salario, cod_tercero, año_salario, val_salario, dia_trabajados, val_dia_salario, val_hora_salario, val_maximo_descuento, cod_cuenta_presupuesto, nom_cuenta_presupuesto, " & _
                                    "cod_cuenta_debito_causacion, nom_cuenta_debito_causacion, cod_cuenta_credito_causacion, nom_cuenta_credito_causacion, " & _
                                    "cod_cuenta_banco_pago, nom_cuenta_banco_pago, " & _
                                    "cod_cuenta_debito_causacion_niif, nom_cuenta_debito_causacion_niif, cod_cuenta_credito_causacion_niif, nom_cuenta_credito_causacion_niif, " & _
                                    "cod_cuenta_banco_pago_niif, nom_cuenta_banco_pago_niif, " & _
                                    "ide_entidad_aporte_salud, ide_entidad_aporte_pension, ide_aporte_cesantias) VALUES ('" & _
                                    f_strMaximoMas1("nom_salario_tercero", "ide_salario", cn, g_Tran) & "','" & _
                                    f_strComillas(txtCodigo.Text) & "','" & _
                                    g_intAño & "','" & _
                                    Str(txtValorSalario.Text) & "','" & _
                                    f_strComillas(txtDiasTrabajados.Text) & "','" & _
                                    Str(m_dblValorDiaSalario) & "','" & _
                                    Str(txtValorHoraSalario.Text) & "','" & _
                                    Str(txtValorMaximoDescuento.Text) & "','" & _
                                    f_strComillas(txtCodigoPresupuesto.Text) & "','" & _
                                    f_strComillas(txtCuentaPresupuesto.Text) & "','" & _
                                    f_strComillas(txtCodigoDebitoCausacion.Text) & "','" & _
                                    f_strComillas(txtCuentaDebitoCausacion.Text) & "','" & _
                                    f_strComillas(txtCodigoCreditoCausacion.Text) & "','" & _
                                    f_strComillas(txtCuentaCreditoCausacion.Text) & "','" & _
                                    f_strComillas(txtCodigoBanco.Text) & "','" & _
                                    f_strComillas(txtCuentaBanco.Text) & "','" & _
                                    f_strComillas(txtCodigoDebitoCausacionniif.Text) & "','" & _
                                    f_strComillas(txtCuentaDebitoCausacionniif.Text) & "','" & _
                                    f_strComillas(txtCodigoCreditoCausacionniif.Text) & "','" & _
                                    f_strComillas(txtCuentaCreditoCausacionniif.Text) & "','" & _
                                    f_strComillas(txtCodigoBanconiif.Text) & "','" & _
                                    f_strComillas(txtCuentaBanconiif.Text) & "','" & _
                                    ItemData(cboAporteSalud) & "','" & _
                                    ItemData(cboAportePension) & "','" & _
                                    ItemData(cboAporteCesantias) & "')", cn, g_Tran)
                g_Tran.Commit()
        End Select
        ' Closing here fires FormClosed, which disposes the form, before btnAceptar_Click sets
        ' DialogResult.
        Me.Close()
        Return True
    End Function

    Private Sub btnAceptar_Click(sender As System.Object, e As System.EventArgs) Handles btnAceptar.Click
        ' No confirmation prompt and no save happen unless validation passes; answering No leaves
        ' the form open with its data.
        If f_blnDatosCorrectos() Then
            Select Case MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp)
                Case MsgBoxResult.Yes
                    ' Error trapping starts only after the user confirms, so a failure in the save
                    ' jumps to the label below.
                    On Error GoTo Err_btnAceptar_Click
                    If Guardar_Salario_Tercero() = True Then
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                    End If
' This label is reached both after an error and after a normal save, since nothing exits before
' it; the result of f_blnError decides whether the transaction in g_Tran is rolled back.
Err_btnAceptar_Click:
                    Dim strError As String = ""
                    If f_blnError(strError) Then
                        DeshacerTransaccion(g_Tran)
                    End If
            End Select
        End If
    End Sub

    Private Sub frm_FormClosed(sender As System.Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Disposing on close means this instance cannot be shown again once it has closed.
        MyBase.Dispose()
    End Sub

    Private Sub frm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Resume Next lets the form load even if setting the button images fails.
        On Error Resume Next
        btnAceptar.Image = My.Resources.Recursos.guardar16
        btnCancelar.Image = My.Resources.Recursos.cancelar16
        On Error GoTo 0
    End Sub


    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Fills the section combo first, because the section id scopes both the person lookup and
        ' the entity combos.
        LlenarObjeto("nom_nomina_seccion", "nom_seccion", "ide_seccion", "", "nom_seccion", cboSeccion, g_strConexion, -1)
        ' Selecting the first section fires cboSeccion_SelectedIndexChanged, which loads the
        ' health, pension and severance lists; with no section rows, this assignment throws.
        cboSeccion.SelectedIndex = 0

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub btnCancelar_Click(sender As System.Object, e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub btnSeleccionarCodigoPresupuesto_Click(sender As System.Object, e As System.EventArgs) Handles btnSeleccionarCodigoPresupuesto.Click
        ' Selection dialogs learn which field they serve from the upper-cased tag in g_strEnviar;
        ' any code that ends up in a code box is resolved by that box's TextChanged handler.
        g_strEnviar = UCase("Codigo Presupuesto Salario")
        frmSelCuePresupuesto.ShowDialog()
        txtCodigoDebitoCausacion.Focus()
    End Sub

    ''' <summary>
    ''' Leave handlers send focus forward when the lookup resolved a name and back to the matching
    ''' select button when it did not, guiding the user through presupuesto, débito, crédito and
    ''' banco, then to Aceptar.
    ''' </summary>
    Private Sub txtCodigoPresupuesto_Leave(sender As Object, e As System.EventArgs) Handles txtCodigoPresupuesto.Leave
        If txtCuentaPresupuesto.Text <> "" Then
            txtCodigoDebitoCausacion.Focus()
        Else
            btnSeleccionarCodigoPresupuesto.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Runs a query on every change of the code box, including each keystroke.
    ''' </summary>
    Private Sub txtCodigoPresupuesto_TextChanged(sender As Object, e As System.EventArgs) Handles txtCodigoPresupuesto.TextChanged
        On Error GoTo Err_TextChanged
        Dim dtAuxiliar As DataTable
        ' An emptied box returns here without clearing the name, so the name from the last
        ' successful lookup remains.
        If txtCodigoPresupuesto.Text = "" Then
            Exit Sub
        End If
        ' Matches either the account code or its equivalent code, limited to the payroll year and
        ' to accounts with rec_mov 'S'.
        dtAuxiliar = f_dtDataTable("SELECT ide_presupuesto, cod_cue, cod_equivalente, nom_cue, rec_mov " & _
           "FROM presupuesto WHERE (cod_cue = '" & f_strComillas(txtCodigoPresupuesto.Text) & "' OR cod_equivalente = '" & f_strComillas(txtCodigoPresupuesto.Text) & "') AND anno_pre ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)

        ' Exactly one row is needed; zero rows or several rows clear the name, which then fails
        ' validation.
        If dtAuxiliar.Rows.Count = 1 Then
            txtCuentaPresupuesto.Text = dtAuxiliar.Rows(0).Item("nom_cue")
        Else
            txtCuentaPresupuesto.Text = ""
        End If
        dtCerrar(dtAuxiliar)
        Exit Sub
' Any runtime error in the lookup, such as a failed query or a null column assigned to Text, lands
' here and is passed to f_blnError; fields keep whatever was assigned before the error.
Err_TextChanged:
        Dim strError As String = ""
        f_blnError(strError)
    End Sub

    Private Sub btnSeleccionarCodigoDebito_Click(sender As System.Object, e As System.EventArgs) Handles btnSeleccionarCodigoDebito.Click
        g_strEnviar = UCase("Codigo Debito Causacion Salario")
        ' The current code is handed to the dialog through m_strCodigo before it opens.
        frmSelCueContabilidad.m_strCodigo = txtCodigoDebitoCausacion.Text
        frmSelCueContabilidad.ShowDialog()
        txtCodigoCreditoCausacion.Focus()
    End Sub

    Private Sub btnSeleccionarCodigoCredito_Click(sender As System.Object, e As System.EventArgs) Handles btnSeleccionarCodigoCredito.Click
        g_strEnviar = UCase("Codigo Credito Causacion Salario")
        frmSelCueContabilidad.m_strCodigo = txtCodigoCreditoCausacion.Text
        frmSelCueContabilidad.ShowDialog()

        txtCodigoBanco.Focus()
    End Sub

    ''' <summary>
    ''' Normalises the salary to grouped whole-unit text, then derives the hourly value as salary /
    ''' 240 and the daily value as salary / 30, both rounded. For example, 1,200,000 gives 5,000 per
    ''' hour and 40,000 per day, and 1,000,000 gives 4,167 and 33,333.
    ''' </summary>
    Private Sub txtValorSalario_Leave(sender As Object, e As System.EventArgs) Handles txtValorSalario.Leave
        txtValorSalario.Text = Format(f_Val(txtValorSalario.Text), "N0")

        If f_Val(txtValorSalario.Text) > 0 Then
            txtValorHoraSalario.Text = Format(f_Val(txtValorSalario.Text) / 240, "N0")
            ' The formatted text is converted back to Double under the current culture, so the
            ' stored daily value is already rounded.
            m_dblValorDiaSalario = Format(f_Val(txtValorSalario.Text) / 30, "N0")
        End If
    End Sub

    Private Sub txtValorMaximoDescuento_Leave(sender As Object, e As System.EventArgs) Handles txtValorMaximoDescuento.Leave
        txtValorMaximoDescuento.Text = Format(f_Val(txtValorMaximoDescuento.Text), "N0")
    End Sub

    Private Sub txtCodigoDebitoCausacion_Leave(sender As Object, e As System.EventArgs) Handles txtCodigoDebitoCausacion.Leave
        If txtCuentaDebitoCausacion.Text <> "" Then
            txtCodigoCreditoCausacion.Focus()
        Else
            btnSeleccionarCodigoDebito.Focus()
        End If
    End Sub

    Private Sub txtCodigoDebitoCausacion_TextChanged(sender As Object, e As System.EventArgs) Handles txtCodigoDebitoCausacion.TextChanged
        On Error GoTo Err_TextChanged
        Dim dtAuxiliar As DataTable
        If txtCodigoDebitoCausacion.Text = "" Then
            Exit Sub
        End If
        ' Looks up a traditional (tradicional 'S') movement account for the year; a match also
        ' brings its NIIF code and name.
        dtAuxiliar = f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov, cod_cue_niif, nom_cue_niif FROM contabilidad WHERE cod_cue = '" & f_strComillas(txtCodigoDebitoCausacion.Text) & "' AND anno_con ='" & g_intAño & "' AND tradicional = 'S' and rec_mov = 'S'", g_strConexion)

        If dtAuxiliar.Rows.Count = 1 Then
            ' When the NIIF code assigned below differs from the box's current text, it fires
            ' txtCodigoDebitoCausacionniif_TextChanged, which searches by cod_cue_niif and
            ' overwrites or clears this NIIF name.
            txtCuentaDebitoCausacionniif.Text = dtAuxiliar.Rows(0).Item("nom_cue_niif")
            txtCodigoDebitoCausacionniif.Text = dtAuxiliar.Rows(0).Item("cod_cue_niif")
            txtCuentaDebitoCausacion.Text = dtAuxiliar.Rows(0).Item("nom_cue")

        Else
            ' Clearing both NIIF fields keeps them from showing a previous account; the empty NIIF
            ' code makes its own TextChanged handler exit early.
            txtCuentaDebitoCausacion.Text = ""
            txtCuentaDebitoCausacionniif.Text = ""
            txtCodigoDebitoCausacionniif.Text = ""
        End If
        dtCerrar(dtAuxiliar)
        Exit Sub
Err_TextChanged:
        Dim strError As String = ""
        f_blnError(strError)
    End Sub

    Private Sub txtCodigoCreditoCausacion_Leave(sender As Object, e As System.EventArgs) Handles txtCodigoCreditoCausacion.Leave
        If txtCuentaCreditoCausacion.Text <> "" Then
            txtCodigoBanco.Focus()
        Else
            btnSeleccionarCodigoCredito.Focus()
        End If
    End Sub

    Private Sub txtCodigoCreditoCausacion_TextChanged(sender As Object, e As System.EventArgs) Handles txtCodigoCreditoCausacion.TextChanged
        On Error GoTo Err_TextChanged
        Dim dtAuxiliar As DataTable
        If txtCodigoCreditoCausacion.Text = "" Then
            Exit Sub
        End If
        ' Same traditional-account lookup and NIIF fill as the debit account, applied to the
        ' credit account.
        dtAuxiliar = f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov, cod_cue_niif, nom_cue_niif FROM contabilidad WHERE cod_cue = '" & f_strComillas(txtCodigoCreditoCausacion.Text) & "' AND anno_con ='" & g_intAño & "' AND tradicional = 'S' and rec_mov = 'S'", g_strConexion)
        If dtAuxiliar.Rows.Count = 1 Then
            txtCodigoCreditoCausacionniif.Text = dtAuxiliar.Rows(0).Item("cod_cue_niif")
            txtCuentaCreditoCausacionniif.Text = dtAuxiliar.Rows(0).Item("nom_cue_niif")
            txtCuentaCreditoCausacion.Text = dtAuxiliar.Rows(0).Item("nom_cue")

        Else
            txtCuentaCreditoCausacion.Text = ""
            txtCodigoCreditoCausacionniif.Text = ""
            txtCuentaCreditoCausacionniif.Text = ""
        End If
        dtCerrar(dtAuxiliar)
        Exit Sub
Err_TextChanged:
        Dim strError As String = ""
        f_blnError(strError)
    End Sub

    ''' <summary>
    ''' Runs when focus leaves the identification box, and from frmSalarioTerceroRegistro_Shown when
    ''' editing.
    ''' </summary>
    Private Sub txtIdentificacion_Leave(sender As Object, e As System.EventArgs) Handles txtIdentificacion.Leave
        If txtNombre.Text <> "" Then
            txtValorMaximoDescuento.Focus()
            ' Recomputes the hourly and daily values from the salary the person lookup loaded.
            txtValorSalario_Leave(Nothing, Nothing)
        Else
            btnSeleccionarPersonal.Focus()
        End If
    End Sub

    ''' <summary>
    ''' There is no early exit for an empty box: clearing it runs the query with an empty
    ''' identification, which finds nothing and clears the name and code.
    ''' </summary>
    Private Sub txtIdentificacion_TextChanged(sender As Object, e As System.EventArgs) Handles txtIdentificacion.TextChanged
        On Error GoTo Err_TextChanged
        Dim dtDatos As DataTable
        ' The person must hold a current position (car_actual 'S'), have est_tercero '1' and
        ' belong to the section selected in cboSeccion.
        dtDatos = f_dtDataTable("SELECT * FROM view_thu_tercero_cargo WHERE num_identificacion ='" & f_strComillas(txtIdentificacion.Text) & "' AND car_actual ='S' AND est_tercero ='1' AND ide_seccion ='" & ItemData(cboSeccion) & "'", g_strConexion)

        If dtDatos.Rows.Count = 1 Then
            txtNombre.Text = dtDatos.Rows(0).Item("nom_ter")
            txtCodigo.Text = dtDatos.Rows(0).Item("cod_ter")
            ' sal_basico arrives unformatted; txtValorSalario_Leave formats it and derives the
            ' other values.
            txtValorSalario.Text = dtDatos.Rows(0).Item("sal_basico")
        Else
            ' The salary box keeps its previous content when no single person matches.
            txtNombre.Text = ""
            txtCodigo.Text = ""
        End If
        dtCerrar(dtDatos)
        Exit Sub
Err_TextChanged:
        Dim strError As String = ""
        f_blnError(strError)
    End Sub

    ''' <summary>
    ''' Last step of the focus chain: a resolved bank account sends focus to Aceptar.
    ''' </summary>
    Private Sub txtCodigoBanco_Leave(sender As Object, e As System.EventArgs) Handles txtCodigoBanco.Leave
        If txtCuentaBanco.Text <> "" Then
            btnAceptar.Focus()
        Else
            btnSeleccionarCodigoBanco.Focus()
        End If
    End Sub

    Private Sub txtCodigoBanco_TextChanged(sender As Object, e As System.EventArgs) Handles txtCodigoBanco.TextChanged
        On Error GoTo Err_TextChanged
        Dim dtAuxiliar As DataTable
        If txtCodigoBanco.Text = "" Then
            Exit Sub
        End If
        ' Bank payment account lookup, using the same year, tradicional and rec_mov filters as the
        ' debit and credit lookups.
        dtAuxiliar = f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov, cod_cue_niif, nom_cue_niif FROM contabilidad WHERE cod_cue = '" & f_strComillas(txtCodigoBanco.Text) & "' AND anno_con ='" & g_intAño & "' AND tradicional = 'S' and rec_mov = 'S'", g_strConexion)

        If dtAuxiliar.Rows.Count = 1 Then
            txtCodigoBanconiif.Text = dtAuxiliar.Rows(0).Item("cod_cue_niif")
            txtCuentaBanconiif.Text = dtAuxiliar.Rows(0).Item("nom_cue_niif")
            txtCuentaBanco.Text = dtAuxiliar.Rows(0).Item("nom_cue")
        Else
            txtCuentaBanco.Text = ""
            txtCodigoBanconiif.Text = ""
            txtCuentaBanconiif.Text = ""

        End If
        dtCerrar(dtAuxiliar)
        Exit Sub
Err_TextChanged:
        Dim strError As String = ""
        f_blnError(strError)
    End Sub

    Private Sub btnSeleccionarCodigoBanco_Click(sender As System.Object, e As System.EventArgs) Handles btnSeleccionarCodigoBanco.Click
        g_strEnviar = UCase("Codigo Banco Salario")
        frmSelCueContabilidad.m_strCodigo = txtCodigoBanco.Text
        frmSelCueContabilidad.ShowDialog()
        btnAceptar.Focus()
    End Sub

    Private Sub btnSeleccionarPersonal_Click(sender As System.Object, e As System.EventArgs) Handles btnSeleccionarPersonal.Click
        g_strEnviar = UCase("Codigo Tercero Salario")
        ' The section id reaches the person picker through its Tag.
        frmSelTercero.Tag = ItemData(cboSeccion)
        frmSelTercero.ShowDialog()
        ' Refreshes the derived salary values after a person has been picked.
        txtValorSalario_Leave(Nothing, Nothing)
        txtValorMaximoDescuento.Focus()
    End Sub

    ''' <summary>
    ''' Reloads the three entity combos, filtered by the new section and g_intAño.
    ''' </summary>
    Private Sub cboSeccion_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboSeccion.SelectedIndexChanged
        LlenarObjeto("nom_aporte_patronal_salud", "nom_patronal_salud", "ide_entidad", "ide_seccion ='" & ItemData(cboSeccion) & "'and  año_patronal_salud = '" & g_intAño & "' ", "", cboAporteSalud, g_strConexion, -1)
        LlenarObjeto("nom_aporte_patronal_pension", "nom_patronal_pension", "ide_entidad", "ide_seccion ='" & ItemData(cboSeccion) & "'and  año_patronal_pension = '" & g_intAño & "' ", "", cboAportePension, g_strConexion, -1)
        LlenarObjeto("nom_aporte_cesantias", "nom_aporte_cesantias", "ide_aporte_cesantias", "ide_seccion ='" & ItemData(cboSeccion) & "'and  año_aporte_cesantias = '" & g_intAño & "' ", "", cboAporteCesantias, g_strConexion, -1)
        ' Clearing the identification fires its TextChanged handler, so the person must be found
        ' again within the new section.
        txtIdentificacion.Text = ""
    End Sub

    ''' <summary>
    ''' When editing, runs the identification Leave logic once so the hourly and daily values are
    ''' recomputed from the salary already in the box.
    ''' </summary>
    Private Sub frmSalarioTerceroRegistro_Shown(sender As Object, e As System.EventArgs) Handles MyBase.Shown
        If g_blnEditando = True Then
            txtIdentificacion_Leave(txtIdentificacion, New System.EventArgs)
        End If
    End Sub

    Private Sub cboAporteSalud_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboAporteSalud.SelectedIndexChanged

    End Sub

    Private Sub chkmaternidad_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkmaternidad.CheckedChanged

    End Sub

    ''' <summary>
    ''' Picks the NIIF debit account; the dialog's rbtsi is checked and rbtno disabled before it
    ''' opens, and focus then moves to the NIIF credit code.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        g_strEnviar = UCase("Codigo Debito Causacion Salario niif")
        frmSelCueContabilidad.rbtsi.Checked = True
        frmSelCueContabilidad.rbtno.Enabled = False
        frmSelCueContabilidad.m_strCodigo = txtCodigoDebitoCausacionniif.Text
        frmSelCueContabilidad.ShowDialog()
        txtCodigoCreditoCausacionniif.Focus()
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        g_strEnviar = UCase("Codigo Credito Causacion Salario niif")
        frmSelCueContabilidad.rbtsi.Checked = True
        frmSelCueContabilidad.rbtno.Enabled = False
        frmSelCueContabilidad.m_strCodigo = txtCodigoCreditoCausacionniif.Text
        frmSelCueContabilidad.ShowDialog()
        txtCodigoBanconiif.Focus()
    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        g_strEnviar = UCase("Codigo Banco Salario niif")
        frmSelCueContabilidad.rbtsi.Checked = True
        frmSelCueContabilidad.rbtno.Enabled = False
        frmSelCueContabilidad.m_strCodigo = txtCodigoBanconiif.Text
        frmSelCueContabilidad.ShowDialog()
        btnAceptar.Focus()
    End Sub

    ''' <summary>
    ''' NIIF lookups search by cod_cue_niif without the tradicional filter and fill only the NIIF
    ''' name; an empty box exits without clearing it.
    ''' </summary>
    Private Sub txtCodigoDebitoCausacionniif_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtCodigoDebitoCausacionniif.TextChanged
        On Error GoTo Err_TextChanged
        Dim dtAuxiliar As DataTable
        If txtCodigoDebitoCausacionniif.Text = "" Then
            Exit Sub
        End If
        dtAuxiliar = f_dtDataTable("SELECT ide_contabilidad, cod_cue_niif, nom_cue, rec_mov, niif, nom_cue_niif FROM contabilidad WHERE cod_cue_niif = '" & f_strComillas(txtCodigoDebitoCausacionniif.Text) & "' AND anno_con ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)

        If dtAuxiliar.Rows.Count = 1 Then
            txtCuentaDebitoCausacionniif.Text = dtAuxiliar.Rows(0).Item("nom_cue_niif")

        Else
            txtCuentaDebitoCausacionniif.Text = ""
        End If
        dtCerrar(dtAuxiliar)
        Exit Sub
Err_TextChanged:
        Dim strError As String = ""
        f_blnError(strError)
    End Sub

    ''' <summary>
    ''' Same NIIF-code lookup as the debit one, filling the NIIF credit account name.
    ''' </summary>
    Private Sub txtCodigoCreditoCausacionniif_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtCodigoCreditoCausacionniif.TextChanged
        On Error GoTo Err_TextChanged
        Dim dtAuxiliar As DataTable
        If txtCodigoCreditoCausacionniif.Text = "" Then
            Exit Sub
        End If
        dtAuxiliar = f_dtDataTable("SELECT ide_contabilidad, cod_cue_niif, nom_cue, rec_mov, niif, nom_cue_niif FROM contabilidad WHERE cod_cue_niif = '" & f_strComillas(txtCodigoCreditoCausacionniif.Text) & "' AND anno_con ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)
        If dtAuxiliar.Rows.Count = 1 Then
            txtCuentaCreditoCausacionniif.Text = dtAuxiliar.Rows(0).Item("nom_cue_niif")

        Else
            txtCuentaCreditoCausacionniif.Text = ""
        End If
        dtCerrar(dtAuxiliar)
        Exit Sub
Err_TextChanged:
        Dim strError As String = ""
        f_blnError(strError)
    End Sub

    ''' <summary>
    ''' Same NIIF-code lookup, filling the NIIF bank payment account name.
    ''' </summary>
    Private Sub txtCodigoBanconiif_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtCodigoBanconiif.TextChanged
        On Error GoTo Err_TextChanged
        Dim dtAuxiliar As DataTable
        If txtCodigoBanconiif.Text = "" Then
            Exit Sub
        End If
        dtAuxiliar = f_dtDataTable("SELECT ide_contabilidad, cod_cue_niif, nom_cue, rec_mov, niif, nom_cue_niif FROM contabilidad WHERE cod_cue_niif = '" & f_strComillas(txtCodigoBanconiif.Text) & "' AND anno_con ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)

        If dtAuxiliar.Rows.Count = 1 Then
            txtCuentaBanconiif.Text = dtAuxiliar.Rows(0).Item("nom_cue_niif")
        Else
            txtCuentaBanconiif.Text = ""
        End If
        dtCerrar(dtAuxiliar)
        Exit Sub
Err_TextChanged:
        Dim strError As String = ""
        f_blnError(strError)
    End Sub
End Class
