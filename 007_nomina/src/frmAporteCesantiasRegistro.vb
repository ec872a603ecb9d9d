' A dialog that records one severance-fund contribution (cesantías) in nom_aporte_cesantias,
' either updating the row that is current in frmAporteCesantias.dgvAporteCesantias or inserting a
' new row, depending on the shared flag g_blnEditando. The constructor fills the section and
' dependency combo boxes. Typing a budget, accounting or NIIF code looks up its name for the
' working year g_intAño and fills the paired name box. For the three traditional accounts, the
' lookup also copies the linked NIIF code when the account is flagged tradicional. Selector
' buttons set g_strEnviar, and for accounts also prefill m_strCodigo, before showing a shared
' selection form. Aceptar validates, asks for confirmation, saves inside a transaction on cn, and
' closes the form.
Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

''' <summary>
''' The caller must set g_blnEditando before showing this form. In edit mode, the caller must also
''' leave the record being edited as the current row of frmAporteCesantias.dgvAporteCesantias,
''' because the UPDATE takes its key from that row.
''' </summary>
Public Class frmAporteCesantiasRegistro

    ''' <summary>
    ''' Doubles every single quote so that user text can sit inside a quoted SQL literal; for
    ''' example, a'b becomes a''b. Every text value placed in this form's SQL passes through here.
    ''' </summary>
    Private Function SqlTexto(ByVal strValor As String) As String
        SqlTexto = Replace(strValor, "'", "''")
    End Function

    ''' <summary>
    ''' Checks the fields in a fixed order and stops at the first failure, showing a message and
    ''' moving focus to the control to fix. Exit Function leaves the Boolean result at its default
    ''' False, so True is returned only when every check passes.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        If cboSeccion.Text = "" Then
            MsgBox("Debe seleccionar la sección de nómina.", MsgBoxStyle.Information, g_strApp)
            cboSeccion.Focus()
            Exit Function
        End If

        If Trim(txtFondoCesantias.Text) = "" Then
            MsgBox("Debe ingresar el nombre del fondo de cesantías.", MsgBoxStyle.Information, g_strApp)
            txtFondoCesantias.Focus()
            Exit Function
        End If

        If cboClaseFondoCesantias.Text = "" Then
            MsgBox("Debe seleccionar la clase de fondo de cesantías.", MsgBoxStyle.Information, g_strApp)
            cboClaseFondoCesantias.Focus()
            Exit Function
        End If

        ' Exactly one of value or percentage must be nonzero, as read by f_Val. With value 500,000
        ' and percentage 0 the record passes. Both zero, or value 500,000 with percentage 0.5,
        ' give the same message.
        If f_Val(txtValorFondoCesantias.Text) = 0 And f_Val(Str(txtPorcentajeFondoCesantias.Text)) = 0 Then
            MsgBox("Debe ingresar un valor o porcentaje para el fondo de cesantías.", MsgBoxStyle.Information, g_strApp)
            txtValorFondoCesantias.Focus()
            Exit Function
        ElseIf f_Val(txtValorFondoCesantias.Text) > 0 And f_Val(txtPorcentajeFondoCesantias.Text) > 0 Then
            MsgBox("Debe ingresar un valor o porcentaje para el fondo de cesantías.", MsgBoxStyle.Information, g_strApp)
            txtValorFondoCesantias.Focus()
            Exit Function
        End If

        ' The account name boxes are filled only by the code lookups in the TextChanged handlers.
        ' An empty name therefore means the typed code did not match exactly one movement account,
        ' so focus goes back to the code box instead of the name box.
        If txtCuentaPresupuesto.Text = "" Then
            MsgBox("Debe ingresar una cuenta de presupuesto para el fondo de cesantías.", MsgBoxStyle.Information, g_strApp)
            txtCodigoPresupuesto.Focus()
            Exit Function
        End If

        If txtCuentaDebitoCausacion.Text = "" Then
            MsgBox("Debe ingresar una cuenta contable para el fondo de cesantías.", MsgBoxStyle.Information, g_strApp)
            txtCodigoDebitoCausacion.Focus()
            Exit Function
        End If

        If txtCuentaCreditoCausacion.Text = "" Then
            MsgBox("Debe ingresar una cuenta contable para el fondo de cesantías.", MsgBoxStyle.Information, g_strApp)
            txtCodigoCreditoCausacion.Focus()
            Exit Function
        End If

        If txtCuentaBancoPago.Text = "" Then
            MsgBox("Debe ingresar una cuenta contable de banco para el fondo de cesantías.", MsgBoxStyle.Information, g_strApp)
            txtCodigoBancoPago.Focus()
            Exit Function
        End If

        ' txtNombre is filled only by the lookup on txtIdentificacion, so this check requires a
        ' third party that was found by its identification number.
        If txtNombre.Text = "" Then
            MsgBox("Debe ingresar un tercero para el fondo de cesantías.", MsgBoxStyle.Information, g_strApp)
            txtNombre.Focus()
            Exit Function
        End If

        f_blnDatosCorrectos = True
    End Function

    ''' <summary>
    ''' Saves in one of two modes. Edit mode runs a single UPDATE. Insert mode first rejects a
    ''' duplicate name, then runs a single INSERT. Errors are not handled here; they propagate to
    ''' btnAceptar_Click, which rolls back g_Tran. The form closes only after a commit.
    ''' </summary>
    Private Sub Guardar_Aporte_Cesantias()
        If g_blnEditando = True Then
            'MODO DE EDICIÓN
            Select Case True
                Case g_blnEditando
                    ' The transaction opens just before the statement and is committed just after
                    ' it. If f_intSQL raises, Commit is skipped and the transaction stays open for
                    ' the caller's rollback.
                    g_Tran = cn.BeginTransaction
                    ' Every column except the year is rewritten. The WHERE key is read from the
                    ' current row of the grid on frmAporteCesantias, so the UPDATE fails if that
                    ' grid has no current row.
                    SqlS.f_intSQL("UPDATE nom_aporte_cesantias SET ide_seccion ='" & ItemData(cboSeccion) & "', nom_aporte_cesantias ='" & SqlTexto(txtFondoCesantias.Text) & "', val_aporte_cesantias ='" & Str(txtValorFondoCesantias.Text) & "', por_aporte_cesantias ='" & Str(txtPorcentajeFondoCesantias.Text) & "', cla_aporte_cesantias ='" & SqlTexto(cboClaseFondoCesantias.Text) & "', cod_cuenta_presupuesto ='" & SqlTexto(txtCodigoPresupuesto.Text) & "', nom_cuenta_presupuesto ='" & SqlTexto(txtCuentaPresupuesto.Text) & "', cod_cuenta_debito_causacion ='" & SqlTexto(txtCodigoDebitoCausacion.Text) & "', nom_cuenta_debito_causacion ='" & SqlTexto(txtCuentaDebitoCausacion.Text) & "', cod_cuenta_credito_causacion ='" & SqlTexto(txtCodigoCreditoCausacion.Text) & "', nom_cuenta_credito_causacion ='" & SqlTexto(txtCuentaCreditoCausacion.Text) & "', cod_cuenta_banco_pago ='" & SqlTexto(txtCodigoBancoPago.Text) & "', nom_cuenta_banco_pago ='" & SqlTexto(txtCuentaBancoPago.Text) & "', cod_cuenta_debito_causacion_niif ='" & SqlTexto(txtCodigoDebitoCausacionniif.Text) & "', nom_cuenta_debito_causacion_niif ='" & SqlTexto(txtCuentaDebitoCausacionniif.Text) & "', cod_cuenta_credito_causacion_niif ='" & SqlTexto(txtCodigoCreditoCausacionniif.Text) & "', nom_cuenta_credito_causacion_niif ='" & SqlTexto(txtCuentaCreditoCausacionniif.Text) & "', cod_cuenta_banco_pago_niif ='" & SqlTexto(txtCodigoBancoPagoniif.Text) & "', nom_cuenta_banco_pago_niif ='" & SqlTexto(txtCuentaBancoPagoniif.Text) & "', cod_tercero ='" & SqlTexto(txtCodigo.Text) & "', nit_tercero ='" & SqlTexto(txtIdentificacion.Text) & "', nom_tercero ='" & SqlTexto(txtNombre.Text) & "', cod_depende ='" & ItemData(cboDepende, cboDepende.SelectedIndex) & "' WHERE ide_aporte_cesantias ='" & frmAporteCesantias.dgvAporteCesantias.Rows(frmAporteCesantias.dgvAporteCesantias.CurrentRow.Index).Cells("ide_aporte_cesantias").Value & "'", cn, g_Tran)
                    g_Tran.Commit()
            End Select
        Else
            'MODO DE INSERCIÓN
            'Validar que la cesantia no se repita
            If SqlS.f_blnEncontrado("nom_aporte_cesantias", "nom_aporte_cesantias ='" & SqlTexto(txtFondoCesantias.Text) & "' AND año_aporte_cesantias ='" & g_intAñoTrabajo & "' AND ide_seccion ='" & ItemData(cboSeccion) & "'", "ide_aporte_cesantias", g_strConexion) = True Then
                MsgBox("El aporte de cesantias ya encuentra registrado.", MsgBoxStyle.Information, g_strApp)
                txtFondoCesantias.Focus()
                Exit Sub
            End If

            ' The new key comes from SqlS.f_strMaximoMas1, called on the same connection and
            ' transaction as the INSERT that uses it. The year column is filled from g_intAño.
            g_Tran = cn.BeginTransaction
            SqlS.f_intSQL("INSERT INTO nom_aporte_cesantias (ide_aporte_cesantias, nom_aporte_cesantias, año_aporte_cesantias, val_aporte_cesantias, por_aporte_cesantias, cla_aporte_cesantias, cod_cuenta_presupuesto, nom_cuenta_presupuesto, cod_cuenta_debito_causacion, nom_cuenta_debito_causacion, cod_cuenta_credito_causacion, nom_cuenta_credito_causacion, cod_cuenta_banco_pago, nom_cuenta_banco_pago, cod_cuenta_debito_causacion_niif, nom_cuenta_debito_causacion_niif, cod_cuenta_credito_causacion_niif, nom_cuenta_credito_causacion_niif, cod_cuenta_banco_pago_niif, nom_cuenta_banco_pago_niif, cod_tercero, nit_tercero, nom_tercero, cod_depende, ide_seccion) VALUES ('" & SqlS.f_strMaximoMas1("nom_aporte_cesantias", "ide_aporte_cesantias", cn, g_Tran) & "','" & SqlTexto(txtFondoCesantias.Text) & "','" & g_intAño & "','" & Str(txtValorFondoCesantias.Text) & "','" & Str(txtPorcentajeFondoCesantias.Text) & "','" & SqlTexto(cboClaseFondoCesantias.Text) & "','" & SqlTexto(txtCodigoPresupuesto.Text) & "','" & SqlTexto(txtCuentaPresupuesto.Text) & "','" & SqlTexto(txtCodigoDebitoCausacion.Text) & "','" & SqlTexto(txtCuentaDebitoCausacion.Text) & "','" & SqlTexto(txtCodigoCreditoCausacion.Text) & "','" & SqlTexto(txtCuentaCreditoCausacion.Text) & "','" & SqlTexto(txtCodigoBancoPago.Text) & "','" & SqlTexto(txtCuentaBancoPago.Text) & "','" & SqlTexto(txtCodigoDebitoCausacionniif.Text) & "','" & SqlTexto(txtCuentaDebitoCausacionniif.Text) & "','" & SqlTexto(txtCodigoCreditoCausacionniif.Text) & "','" & SqlTexto(txtCuentaCreditoCausacionniif.Text) & "','" & SqlTexto(txtCodigoBancoPagoniif.Text) & "','" & SqlTexto(txtCuentaBancoPagoniif.Text) & "','" & SqlTexto(txtCodigo.Text) & "','" & SqlTexto(txtIdentificacion.Text) & "','" & SqlTexto(txtNombre.Text) & "','" & ItemData(cboDepende) & "','" & ItemData(cboSeccion) & "')", cn, g_Tran)
            g_Tran.Commit()
        End If
        ' Reached only after a commit in either mode. Closing raises FormClosed, which disposes
        ' the form.
        Close()
    End Sub

    ''' <summary>
    ''' Runs validation, then the Yes/No confirmation, then the save. Either refusal exits with
    ''' nothing written and the form still open. On success, DialogResult OK is set for the caller.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Dim strMensaje As String

        If f_blnDatosCorrectos() = False Then Exit Sub

        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, g_strApp) = MsgBoxResult.No Then Exit Sub

        ' Error trapping starts only after validation and confirmation, so only failures raised
        ' while saving jump to ErrorAceptar.
        On Error GoTo ErrorAceptar

        Guardar_Aporte_Cesantias()

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
' This label is also reached by falling through after a successful save, so f_blnError decides
' whether there is an error to report and undo.
ErrorAceptar:
        strMensaje = ""
        If f_blnError(strMensaje) = True Then
            ' Undoes the transaction that Guardar_Aporte_Cesantias opened but could not commit.
            SqlS.DeshacerTransaccion(g_Tran)
            Exit Sub
        End If
    End Sub

    Private Sub frmAporteCesantiasRegistro_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Disposes the form when it closes, so the same instance cannot be shown again afterwards.
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' When g_strNormaniif is "N", the three NIIF code boxes and their selector buttons are
    ''' disabled through ActDes. Image loading then runs under On Error Resume Next, so a missing
    ''' resource does not stop the form from loading, and On Error GoTo 0 restores normal error
    ''' handling.
    ''' </summary>
    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If g_strNormaniif = "N" Then
            ActDes(txtCodigoCreditoCausacionniif, False, Nothing, "Vacio", "Vacio")
            ActDes(txtCodigoDebitoCausacionniif, False, Nothing, "Vacio", "Vacio")
            ActDes(txtCodigoBancoPagoniif, False, Nothing, "Vacio", "Vacio")
            btnSeleccionarCodigoCreditoniif.Enabled = False
            btnSeleccionarCodigoDebitoniif.Enabled = False
            btnSeleccionarCuentaniif.Enabled = False
        End If


        On Error Resume Next


        btnAceptar.Image = My.Resources.Recursos.guardar16
        btnCancelar.Image = My.Resources.Recursos.cancelar16
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Fills cboDepende from nom_auxilio_deduccion_depende and cboSeccion from nom_nomina_seccion.
    ''' Their item data is what ItemData later writes to cod_depende and ide_seccion, and what the
    ''' duplicate check compares.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        SqlS.LlenarObjeto("nom_auxilio_deduccion_depende", "nom_depende", "cod_depende", "", "nom_depende", cboDepende, g_strConexion, -1)
        SqlS.LlenarObjeto("nom_nomina_seccion", "nom_seccion", "ide_seccion", "", "nom_seccion", cboSeccion, g_strConexion, -1)
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Close()
    End Sub

    ''' <summary>
    ''' g_strEnviar is set to an upper-case tag naming this field before the shared budget selector
    ''' is shown. Afterwards, focus moves on to the debit code, following the entry order
    ''' presupuesto, débito, crédito, banco, identificación, Aceptar.
    ''' </summary>
    Private Sub btnSeleccionarCodigoPresupuesto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigoPresupuesto.Click
        g_strEnviar = UCase("Codigo Presupuesto Aporte Cesantias")
        frmSelCuePresupuesto.ShowDialog()
        txtCodigoDebitoCausacion.Focus()
    End Sub

    Private Sub txtCodigoPresupuesto_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoPresupuesto.Leave
        ' Each Leave handler pushes focus to the next field in that same entry order, so tabbing
        ' out of a code box skips the controls in between.
        txtCodigoDebitoCausacion.Focus()
    End Sub

    ''' <summary>
    ''' Runs a query on every text change, so typing "21" queries once for "2" and again for "21".
    ''' The code may match cod_cue or cod_equivalente, but only for movement accounts (rec_mov 'S')
    ''' of year g_intAño. Exactly one row fills the name; zero or several rows clear it, which later
    ''' blocks validation. Empty text exits early and leaves the name as it was.
    ''' </summary>
    Private Sub txtCodigoPresupuesto_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoPresupuesto.TextChanged
        Dim dtsCuenta As DataTable

        On Error GoTo ErrorTextChanged

        'Validar cuenta
        If txtCodigoPresupuesto.Text = "" Then Exit Sub

        dtsCuenta = SqlS.f_dtDataTable("SELECT ide_presupuesto, cod_cue, cod_equivalente, nom_cue, rec_mov FROM presupuesto WHERE (cod_cue = '" & SqlTexto(txtCodigoPresupuesto.Text) & "' OR cod_equivalente = '" & SqlTexto(txtCodigoPresupuesto.Text) & "') AND anno_pre ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)
        If dtsCuenta.Rows.Count = 1 Then
            txtCuentaPresupuesto.Text = dtsCuenta.Rows(0).Item("nom_cue")
        Else
            txtCuentaPresupuesto.Text = ""
        End If
        dtCerrar(dtsCuenta)

        Exit Sub
' Lookup errors are passed to f_blnError and are not raised further, so a failed query does not
' stop typing.
ErrorTextChanged:
        Dim strMensaje As String
        strMensaje = ""
        If f_blnError(strMensaje) = True Then
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' The current debit code is passed to the selector through m_strCodigo before the dialog is
    ''' shown; focus then moves to the credit code.
    ''' </summary>
    Private Sub btnSeleccionarCodigoDebito_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigoDebito.Click
        g_strEnviar = UCase("Codigo Debito Causacion Aporte Cesantias")
        frmSelCueContabilidad.m_strCodigo = txtCodigoDebitoCausacion.Text
        frmSelCueContabilidad.ShowDialog()
        txtCodigoCreditoCausacion.Focus()
    End Sub

    ''' <summary>
    ''' Same pattern as the debit selector, using the credit code and then moving focus to the bank
    ''' code.
    ''' </summary>
    Private Sub btnSeleccionarCodigoCredito_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigoCredito.Click
        g_strEnviar = UCase("Codigo Credito Causacion Aporte Cesantias")
        frmSelCueContabilidad.m_strCodigo = txtCodigoCreditoCausacion.Text
        frmSelCueContabilidad.ShowDialog()
        txtCodigoBancoPago.Focus()
    End Sub

    Private Sub txtValorFondoCesantias_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtValorFondoCesantias.Leave
        ' Rewrites the value as a whole number with group separators when the box loses focus, for
        ' example 1234567 becomes 1,234,567 under a comma-grouping culture.
        txtValorFondoCesantias.Text = Format(f_Val(txtValorFondoCesantias.Text), "N0")
    End Sub

    Private Sub txtPorcentajeFondoCesantias_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPorcentajeFondoCesantias.Leave
        ' Rewrites the percentage with four decimals, for example 0.5 becomes 0.5000, so the
        ' stored text always carries the same precision.
        txtPorcentajeFondoCesantias.Text = Format(f_Val(txtPorcentajeFondoCesantias.Text), "N4")
    End Sub

    Private Sub txtCodigoDebitoCausacion_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoDebitoCausacion.Leave
        txtCodigoCreditoCausacion.Focus()
    End Sub

    ''' <summary>
    ''' Looks up a movement account of year g_intAño by cod_cue. When exactly one row is found and
    ''' it has tradicional "S", its linked NIIF code and name are copied into the NIIF boxes.
    ''' Setting the NIIF code raises that box's own TextChanged, which looks the name up again by
    ''' cod_cue_niif.
    ''' </summary>
    Private Sub txtCodigoDebitoCausacion_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoDebitoCausacion.TextChanged
        Dim dtsCuenta As DataTable

        On Error GoTo ErrorTextChanged

        'Validar cuenta
        If txtCodigoDebitoCausacion.Text = "" Then Exit Sub


        dtsCuenta = SqlS.f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov, niif, nom_cue_niif, cod_cue_niif, tradicional FROM contabilidad WHERE cod_cue = '" & SqlTexto(txtCodigoDebitoCausacion.Text) & "' AND anno_con ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)
        If dtsCuenta.Rows.Count = 1 Then
            ' Rows not flagged tradicional leave the NIIF boxes untouched, so they keep whatever
            ' was typed or selected there.
            If dtsCuenta.Rows(0).Item("tradicional") = "S" Then
                txtCodigoDebitoCausacionniif.Text = dtsCuenta.Rows(0).Item("cod_cue_niif")
                txtCuentaDebitoCausacionniif.Text = dtsCuenta.Rows(0).Item("nom_cue_niif")
            End If

            txtCuentaDebitoCausacion.Text = dtsCuenta.Rows(0).Item("nom_cue")
        Else
            txtCuentaDebitoCausacion.Text = ""
        End If
        dtCerrar(dtsCuenta)

        Exit Sub
ErrorTextChanged:
        Dim strMensaje As String
        strMensaje = ""
        If f_blnError(strMensaje) = True Then
            Exit Sub
        End If
    End Sub

    Private Sub txtCodigoCreditoCausacion_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoCreditoCausacion.Leave
        txtCodigoBancoPago.Focus()
    End Sub

    ''' <summary>
    ''' Same lookup as the debit account, filling the credit name and, for tradicional rows, the
    ''' credit NIIF pair.
    ''' </summary>
    Private Sub txtCodigoCreditoCausacion_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoCreditoCausacion.TextChanged
        Dim dtsCuenta As DataTable

        On Error GoTo ErrorTextChanged

        'Validar cuenta
        If txtCodigoCreditoCausacion.Text = "" Then Exit Sub


        dtsCuenta = SqlS.f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov, niif, nom_cue_niif, cod_cue_niif, tradicional  " & " FROM contabilidad WHERE cod_cue = '" & SqlTexto(txtCodigoCreditoCausacion.Text) & "' AND anno_con ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)

        If dtsCuenta.Rows.Count = 1 Then

            If dtsCuenta.Rows(0).Item("tradicional") = "S" Then
                txtCodigoCreditoCausacionniif.Text = dtsCuenta.Rows(0).Item("cod_cue_niif")
                txtCuentaCreditoCausacionniif.Text = dtsCuenta.Rows(0).Item("nom_cue_niif")
            End If
            txtCuentaCreditoCausacion.Text = dtsCuenta.Rows(0).Item("nom_cue")
        Else
            txtCuentaCreditoCausacion.Text = ""
        End If
        dtCerrar(dtsCuenta)

        Exit Sub
ErrorTextChanged:
        Dim strMensaje As String
        strMensaje = ""
        If f_blnError(strMensaje) = True Then
            Exit Sub
        End If
    End Sub

    Private Sub cboDepende_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDepende.SelectedIndexChanged
        ' Dependency "1" allows only a fixed value; any other choice allows only a percentage.
        ' This matches the validation rule that exactly one of the two is nonzero. Focus moves to
        ' whichever box is enabled.
        If ItemData(cboDepende, cboDepende.SelectedIndex) = "1" Then
            ActDes(txtPorcentajeFondoCesantias, False, Nothing, "Vacio", "Vacio")
            ActDes(txtValorFondoCesantias, True, Nothing, "Vacio", "Vacio")
            txtValorFondoCesantias.Focus()
        Else
            ActDes(txtPorcentajeFondoCesantias, True, Nothing, "Vacio", "Vacio")
            ActDes(txtValorFondoCesantias, False, Nothing, "Vacio", "Vacio")
            txtPorcentajeFondoCesantias.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Selector for the bank payment account; it prefills m_strCodigo with the current bank code
    ''' and then moves focus to the identification box.
    ''' </summary>
    Private Sub btnSeleccionarCuenta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSeleccionarCuenta.Click
        g_strEnviar = UCase("Codigo Cuenta Banco Pago Aporte Cesantias")
        frmSelCueContabilidad.m_strCodigo = txtCodigoBancoPago.Text
        frmSelCueContabilidad.ShowDialog()
        txtIdentificacion.Focus()
    End Sub

    Private Sub txtCodigoBancoPago_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoBancoPago.Leave
        txtIdentificacion.Focus()
    End Sub

    ''' <summary>
    ''' Same lookup as the debit account, filling the bank account name and, for tradicional rows,
    ''' the bank NIIF pair.
    ''' </summary>
    Private Sub txtCodigoBancoPago_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoBancoPago.TextChanged
        Dim dtsCuenta As DataTable

        On Error GoTo ErrorTextChanged

        'Validar cuenta
        If txtCodigoBancoPago.Text = "" Then Exit Sub


        dtsCuenta = SqlS.f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov, niif, nom_cue_niif, cod_cue_niif, tradicional " & " FROM contabilidad WHERE cod_cue = '" & SqlTexto(txtCodigoBancoPago.Text) & "' AND anno_con ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)
        If dtsCuenta.Rows.Count = 1 Then

            If dtsCuenta.Rows(0).Item("tradicional") = "S" Then
                txtCodigoBancoPagoniif.Text = dtsCuenta.Rows(0).Item("cod_cue_niif")
                txtCuentaBancoPagoniif.Text = dtsCuenta.Rows(0).Item("nom_cue_niif")
            End If
            txtCuentaBancoPago.Text = dtsCuenta.Rows(0).Item("nom_cue")
        Else
            txtCuentaBancoPago.Text = ""
        End If
        dtCerrar(dtsCuenta)

        Exit Sub
ErrorTextChanged:
        Dim strMensaje As String
        strMensaje = ""
        If f_blnError(strMensaje) = True Then
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Opens the third-party selector with its tag in g_strEnviar, then sends focus to Aceptar, the
    ''' last step of the entry order.
    ''' </summary>
    Private Sub btnSeleccionarPersonal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSeleccionarPersonal.Click
        g_strEnviar = UCase("Codigo Tercero Cesantias")
        frmSelTercero.ShowDialog()
        btnAceptar.Focus()
    End Sub

    Private Sub txtIdentificacion_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIdentificacion.Leave
        btnAceptar.Focus()
    End Sub

    ''' <summary>
    ''' Looks up tercero by nit_ter. Exactly one match fills both the name and the code; otherwise
    ''' both are cleared. This handler has no empty-text exit and no error trap, so clearing the box
    ''' still runs a query, and a query error is raised to the caller.
    ''' </summary>
    Private Sub txtIdentificacion_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIdentificacion.TextChanged
        Dim dtsTercero As DataTable

        dtsTercero = SqlS.f_dtDataTable("SELECT * FROM tercero WHERE nit_ter ='" & SqlTexto(txtIdentificacion.Text) & "'", g_strConexion)
        If dtsTercero.Rows.Count = 1 Then
            txtNombre.Text = dtsTercero.Rows(0).Item("nom_ter")
            txtCodigo.Text = dtsTercero.Rows(0).Item("cod_ter")
        Else
            txtNombre.Text = ""
            txtCodigo.Text = ""
        End If
        dtCerrar(dtsTercero)
    End Sub

    ''' <summary>
    ''' NIIF lookups search by cod_cue_niif and fill only the NIIF name box. They also fire when a
    ''' traditional-account lookup writes the NIIF code, which refreshes the name copied there.
    ''' </summary>
    Private Sub txtCodigoDebitoCausacionniif_TextChanged(sender As Object, e As EventArgs) Handles txtCodigoDebitoCausacionniif.TextChanged
        Dim dtsCuenta As DataTable

        On Error GoTo ErrorTextChanged


        If txtCodigoDebitoCausacionniif.Text = "" Then Exit Sub

        dtsCuenta = SqlS.f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov, cod_cue_niif, nom_cue_niif, tradicional " & " FROM contabilidad WHERE cod_cue_niif = '" & SqlTexto(txtCodigoDebitoCausacionniif.Text) & "' AND anno_con ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)

        If dtsCuenta.Rows.Count = 1 Then

            txtCuentaDebitoCausacionniif.Text = dtsCuenta.Rows(0).Item("nom_cue_niif")
        Else
            txtCuentaDebitoCausacionniif.Text = ""
        End If
        dtCerrar(dtsCuenta)

        Exit Sub
ErrorTextChanged:
        Dim strMensaje As String
        strMensaje = ""
        If f_blnError(strMensaje) = True Then
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Same as the NIIF debit lookup, for the credit NIIF code and name.
    ''' </summary>
    Private Sub txtCodigoCreditoCausacionniif_TextChanged(sender As Object, e As EventArgs) Handles txtCodigoCreditoCausacionniif.TextChanged
        Dim dtsCuenta As DataTable

        On Error GoTo ErrorTextChanged


        If txtCodigoCreditoCausacionniif.Text = "" Then Exit Sub

        dtsCuenta = SqlS.f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov, cod_cue_niif, nom_cue_niif, tradicional " & " FROM contabilidad WHERE cod_cue_niif = '" & SqlTexto(txtCodigoCreditoCausacionniif.Text) & "' AND anno_con ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)

        If dtsCuenta.Rows.Count = 1 Then

            txtCuentaCreditoCausacionniif.Text = dtsCuenta.Rows(0).Item("nom_cue_niif")
        Else
            txtCuentaCreditoCausacionniif.Text = ""
        End If
        dtCerrar(dtsCuenta)

        Exit Sub
ErrorTextChanged:
        Dim strMensaje As String
        strMensaje = ""
        If f_blnError(strMensaje) = True Then
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Same as the NIIF debit lookup, for the bank NIIF code and name.
    ''' </summary>
    Private Sub txtCodigoBancoPagoniif_TextChanged(sender As Object, e As EventArgs) Handles txtCodigoBancoPagoniif.TextChanged
        Dim dtsCuenta As DataTable

        On Error GoTo ErrorTextChanged

        If txtCodigoBancoPagoniif.Text = "" Then Exit Sub

        dtsCuenta = SqlS.f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov, cod_cue_niif, nom_cue_niif, tradicional " & " FROM contabilidad WHERE cod_cue_niif = '" & SqlTexto(txtCodigoBancoPagoniif.Text) & "' AND anno_con ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)
        If dtsCuenta.Rows.Count = 1 Then

            txtCuentaBancoPagoniif.Text = dtsCuenta.Rows(0).Item("nom_cue_niif")
        Else
            txtCuentaBancoPagoniif.Text = ""
        End If
        dtCerrar(dtsCuenta)

        Exit Sub
ErrorTextChanged:
        Dim strMensaje As String
        strMensaje = ""
        If f_blnError(strMensaje) = True Then
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Before showing the shared account selector, checks its rbtsi option and disables rbtno, so
    ''' that choice is fixed for this NIIF pick. The current NIIF code is prefilled through
    ''' m_strCodigo.
    ''' </summary>
    Private Sub btnSeleccionarCodigoDebitoniif_Click(sender As Object, e As EventArgs) Handles btnSeleccionarCodigoDebitoniif.Click
        g_strEnviar = UCase("Codigo Debito Causacion Aporte Cesantias niif")
        frmSelCueContabilidad.rbtsi.Checked = True
        frmSelCueContabilidad.rbtno.Enabled = False
        frmSelCueContabilidad.m_strCodigo = txtCodigoDebitoCausacionniif.Text
        frmSelCueContabilidad.ShowDialog()
        txtCodigoCreditoCausacionniif.Focus()
    End Sub

    ''' <summary>
    ''' Same NIIF selector setup for the credit NIIF code; focus then moves to the bank NIIF code.
    ''' </summary>
    Private Sub btnSeleccionarCodigoCreditoniif_Click(sender As Object, e As EventArgs) Handles btnSeleccionarCodigoCreditoniif.Click
        g_strEnviar = UCase("Codigo Credito Causacion Aporte Cesantias niif")
        frmSelCueContabilidad.rbtsi.Checked = True
        frmSelCueContabilidad.rbtno.Enabled = False
        frmSelCueContabilidad.m_strCodigo = txtCodigoCreditoCausacionniif.Text
        frmSelCueContabilidad.ShowDialog()
        txtCodigoBancoPagoniif.Focus()
    End Sub

    ''' <summary>
    ''' Same NIIF selector setup for the bank NIIF code; focus then moves to the identification box,
    ''' as the traditional bank selector does.
    ''' </summary>
    Private Sub btnSeleccionarCuentaniif_Click(sender As Object, e As EventArgs) Handles btnSeleccionarCuentaniif.Click
        g_strEnviar = UCase("Codigo Cuenta Banco Pago Aporte Cesantias niif")
        frmSelCueContabilidad.rbtsi.Checked = True
        frmSelCueContabilidad.rbtno.Enabled = False
        frmSelCueContabilidad.m_strCodigo = txtCodigoBancoPagoniif.Text
        frmSelCueContabilidad.ShowDialog()
        txtIdentificacion.Focus()
    End Sub
End Class
