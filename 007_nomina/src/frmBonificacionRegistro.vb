''' <summary>
''' Records one payroll bonus for the working year g_intAño in nom_bonificacion. It either updates
''' the row selected in frmBonificacion's grid or inserts a new row, depending on the global
''' g_blnEditando. Typing or picking a budget or accounting code runs a lookup that fills the
''' matching account name, and for traditional accounts also the linked NIIF code and name;
''' validation later checks those name boxes. Aceptar validates, asks for confirmation, then writes
''' inside the shared transaction g_Tran on cn, committing on success and rolling back through its
''' error handler otherwise.
''' </summary>
Public Class frmBonificacionRegistro
    ''' <summary>
    ''' Checks the fields in a fixed order and stops at the first failure, showing a message and
    ''' focusing the control to correct. It returns True only when every check passes; otherwise the
    ''' function ends without Return and yields False.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        If Trim(txtNombreBonificacion.Text) = "" Then
            MsgBox("Debe ingresar el nombre de la bonificación.", vbInformation, g_strApp)
            txtNombreBonificacion.Focus()
        ElseIf f_Val(txtValorBonificacion.Text) = 0 And f_Val(txtPorcentajeBonificacion.Text) = 0 Then
            MsgBox("Debe ingresar un valor o porcentaje para la bonificación.", vbInformation, g_strApp)
            txtValorBonificacion.Focus()
        ElseIf f_Val(txtValorBonificacion.Text) > 0 And f_Val(txtPorcentajeBonificacion.Text) > 0 Then
            MsgBox("Debe ingresar un valor o porcentaje para la bonificación.", vbInformation, g_strApp)
            txtValorBonificacion.Focus()
        ElseIf f_Val(txtSalarioHasta.Text) = 0 Then
            MsgBox("Debe ingresar un valor del salario hasta de la bonificación.", vbInformation, g_strApp)
            txtSalarioHasta.Focus()
        ElseIf f_Val(txtSalarioDesde.Text) = 0 And f_Val(txtSalarioHasta.Text) = 0 Then
            MsgBox("Debe ingresar un valor del salario hasta de la bonificación.", vbInformation, g_strApp)
            txtSalarioHasta.Focus()
        ElseIf txtCuentaPresupuesto.Text = "" Then
            MsgBox("Debe ingresar una cuenta de presupuesto para la bonificación.", vbInformation, g_strApp)
            txtCodigoPresupuesto.Focus()
        ElseIf txtCuentaDebitoCausacion.Text = "" Then
            MsgBox("Debe ingresar una cuenta contable para la bonificación.", vbInformation, g_strApp)
            txtCodigoDebitoCausacion.Focus()
        ElseIf txtCuentaCreditoCausacion.Text = "" Then
            MsgBox("Debe ingresar una cuenta contable para la bonificación.", vbInformation, g_strApp)
            txtCodigoCreditoCausacion.Focus()
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Doubles single quotes so the text can sit inside a quoted SQL literal, e.g. O'Neil becomes
    ''' O''Neil.
    ''' </summary>
    Private Function f_strSqlTexto(ByVal strTexto As String) As String
        Return Replace(strTexto, "'", "''")
    End Function

    ''' <summary>
    ''' Called only from btnAceptar_Click, whose error handler rolls back g_Tran if any statement
    ''' here raises. On success it commits and closes the form.
    ''' </summary>
    Private Sub Guardar_Bonificación()
            Dim blnactualizar As Boolean = True
            ' blnactualizar is True, so the first case runs when g_blnEditando is True (editing an
            ' existing bonus) and Case Else runs for a new one.
            Select Case g_blnEditando
                Case blnactualizar
                    g_Tran = cn.BeginTransaction
                ' The row to update is identified by the ide_bonificacion cell of the current row
                ' in frmBonificacion's grid, so that form must still have the edited bonus
                ' selected. The year column is left unchanged on update.
                SqlS.f_intSQL("UPDATE nom_bonificacion SET " & _
                    "nom_bonificacion ='" & f_strSqlTexto(txtNombreBonificacion.Text) & "', " & _
                    "val_bonificacion ='" & Str(txtValorBonificacion.Text) & "', " & _
                    "por_bonificacion ='" & Str(txtPorcentajeBonificacion.Text) & "', " & _
                    "sal_desde ='" & Str(txtSalarioDesde.Text) & "', " & _
                    "sal_hasta ='" & Str(txtSalarioHasta.Text) & "', " & _
                    "cod_cuenta_presupuesto ='" & f_strSqlTexto(txtCodigoPresupuesto.Text) & "', " & _
                    "nom_cuenta_presupuesto ='" & f_strSqlTexto(txtCuentaPresupuesto.Text) & "', " & _
                    "cod_cuenta_debito_causacion ='" & f_strSqlTexto(txtCodigoDebitoCausacion.Text) & "', " & _
                    "nom_cuenta_debito_causacion ='" & f_strSqlTexto(txtCuentaDebitoCausacion.Text) & "', " & _
                    "cod_cuenta_credito_causacion ='" & f_strSqlTexto(txtCodigoCreditoCausacion.Text) & "', " & _
                    "nom_cuenta_credito_causacion ='" & f_strSqlTexto(txtCuentaCreditoCausacion.Text) & "', " & _
                    "cod_cuenta_debito_causacion_niif ='" & f_strSqlTexto(txtCodigoDebitoCausacionniif.Text) & "', " & _
                    "nom_cuenta_debito_causacion_niif ='" & f_strSqlTexto(txtCuentaDebitoCausacionniif.Text) & "', " & _
                    "cod_cuenta_credito_causacion_niif ='" & f_strSqlTexto(txtCodigoCreditoCausacionniif.Text) & "', " & _
                    "nom_cuenta_credito_causacion_niif ='" & f_strSqlTexto(txtCuentaCreditoCausacionniif.Text) & "', " & _
                    "cod_depende ='" & ItemData(cboDepende, cboDepende.SelectedIndex) & "'" & _
                    " WHERE " & _
                    "ide_bonificacion ='" & frmBonificacion.dgvBonificacion.Rows(frmBonificacion.dgvBonificacion.CurrentRow.Index).Cells("ide_bonificacion").Value & "'", _
                        cn, g_Tran)
                    g_Tran.Commit()
                Case Else
                    ' Rejects a new bonus whose name already exists for the same g_intAño. The
                    ' check runs before the transaction is opened, so leaving here needs no
                    ' rollback.
                    If SqlS.f_blnEncontrado("nom_bonificacion", _
                        "nom_bonificacion ='" & f_strSqlTexto(txtNombreBonificacion.Text) & "' AND año_bonificacion ='" & g_intAño & "'", _
                        "ide_bonificacion", g_strConexion) = True Then
                        MsgBox("La bonificación ya encuentra registrada.", vbInformation, g_strApp)
                        txtNombreBonificacion.Focus()
                        Exit Sub
                    End If
                    g_Tran = cn.BeginTransaction
                ' The new ide_bonificacion comes from SqlS.f_strMaximoMas1 called with cn and
                ' g_Tran, so it is computed inside the same transaction as the insert.
                SqlS.f_intSQL("INSERT INTO nom_bonificacion " & _
                    "(ide_bonificacion, nom_bonificacion, año_bonificacion, val_bonificacion, por_bonificacion, sal_desde, sal_hasta, " & _
                    "cod_cuenta_presupuesto, nom_cuenta_presupuesto, " & _
                    "cod_cuenta_debito_causacion, nom_cuenta_debito_causacion, cod_cuenta_credito_causacion, nom_cuenta_credito_causacion, " & _
                    "cod_cuenta_debito_causacion_niif, nom_cuenta_debito_causacion_niif, cod_cuenta_credito_causacion_niif, nom_cuenta_credito_causacion_niif, " & _
                    "cod_depende) VALUES ('" & _
                    SqlS.f_strMaximoMas1("nom_bonificacion", "ide_bonificacion", cn, g_Tran) & "','" & _
                    f_strSqlTexto(txtNombreBonificacion.Text) & "','" & _
                    g_intAño & "','" & _
                    Str(txtValorBonificacion.Text) & "','" & _
                    Str(txtPorcentajeBonificacion.Text) & "','" & _
                    Str(txtSalarioDesde.Text) & "','" & _
                    Str(txtSalarioHasta.Text) & "','" & _
                    f_strSqlTexto(txtCodigoPresupuesto.Text) & "','" & _
                    f_strSqlTexto(txtCuentaPresupuesto.Text) & "','" & _
                    f_strSqlTexto(txtCodigoDebitoCausacion.Text) & "','" & _
                    f_strSqlTexto(txtCuentaDebitoCausacion.Text) & "','" & _
                    f_strSqlTexto(txtCodigoCreditoCausacion.Text) & "','" & _
                    f_strSqlTexto(txtCuentaCreditoCausacion.Text) & "','" & _
                    f_strSqlTexto(txtCodigoDebitoCausacionniif.Text) & "','" & _
                    f_strSqlTexto(txtCuentaDebitoCausacionniif.Text) & "','" & _
                    f_strSqlTexto(txtCodigoCreditoCausacionniif.Text) & "','" & _
                    f_strSqlTexto(txtCuentaCreditoCausacionniif.Text) & "','" & _
                    ItemData(cboDepende, cboDepende.SelectedIndex) & "')", _
                    cn, g_Tran)
                g_Tran.Commit()
            End Select
            ' Closing the form raises FormClosed, which disposes it.
            Me.Close()
    End Sub

    ''' <summary>
    ''' Validation and confirmation run before any database work; answering No leaves the form open
    ''' with its data untouched.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        If f_blnDatosCorrectos() Then
            If MsgBox("Desea guardar los cambios realizados?", vbQuestion + vbYesNo, g_strApp) = vbNo Then
                Exit Sub
            Else
                ' From here any runtime error jumps to Err_Auxiliar, covering the transaction and
                ' both SQL statements in Guardar_Bonificación.
                On Error GoTo Err_Auxiliar
                Guardar_Bonificación()
                DialogResult = Windows.Forms.DialogResult.OK
            End If
        Else
            Exit Sub
        End If
' No Exit Sub precedes this label, so it is reached after a completed save as well as after an
' error. DeshacerTransaccion runs only when f_blnError returns True.
Err_Auxiliar:
        Dim strError As String = ""
        If f_blnError(strError) Then
            SqlS.DeshacerTransaccion(g_Tran)
        End If
    End Sub


    Private Sub frmBonificacionRegistro_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Any error while assigning the button images is ignored so the form still loads; GoTo 0
        ' restores normal error raising afterwards.
        On Error Resume Next
        btnAceptar.Image = My.Resources.Recursos.guardar16
        btnCancelar.Image = My.Resources.Recursos.cancelar16
        On Error GoTo 0
    End Sub

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        ' When g_strNormaniif is "N", the NIIF code boxes and their picker buttons are disabled,
        ' though the traditional debit and credit lookups still fill the NIIF fields. Afterwards
        ' cboDepende is loaded from nom_auxilio_deduccion_depende; the code ItemData returns for
        ' each item is what gets stored as cod_depende.
        If g_strNormaniif = "N" Then
            ActDes(txtCodigoCreditoCausacionniif, False, Nothing, "Vacio", "Vacio")
            ActDes(txtCodigoDebitoCausacionniif, False, Nothing, "Vacio", "Vacio")
            btnSeleccionarCodigoCreditoniif.Enabled = False
            btnSeleccionarCodigoDebitoniif.Enabled = False
        End If
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        SqlS.LlenarObjeto("nom_auxilio_deduccion_depende", "nom_depende", "cod_depende", "", "nom_depende", cboDepende, g_strConexion, -1)
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Sets the shared g_strEnviar tag before opening the modal budget selector, then moves focus
    ''' to the debit account code.
    ''' </summary>
    Private Sub btnSeleccionarCodigoPresupuesto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigoPresupuesto.Click
        g_strEnviar = UCase("Codigo Presupuesto Bonificacion")
        frmSelCuePresupuesto.ShowDialog()
        txtCodigoDebitoCausacion.Focus()
    End Sub

    ''' <summary>
    ''' Leaving the budget code always jumps to the debit code. This starts the focus chain budget,
    ''' debit, credit, Aceptar that the other Leave handlers continue.
    ''' </summary>
    Private Sub txtCodigoPresupuesto_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoPresupuesto.Leave
        txtCodigoDebitoCausacion.Focus()
    End Sub

    ''' <summary>
    ''' Looks up the typed budget code for the current year among movement accounts (rec_mov 'S'),
    ''' matching either cod_cue or cod_equivalente.
    ''' </summary>
    Private Sub txtCodigoPresupuesto_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoPresupuesto.TextChanged
        On Error GoTo Err_CodPre
        ' An emptied box exits early, so the previously shown account name stays as it was.
        If txtCodigoPresupuesto.Text = "" Then Exit Sub
        Dim dtPresupuesto As DataTable = SqlS.f_dtDataTable("SELECT ide_presupuesto, cod_cue, cod_equivalente, nom_cue, rec_mov " & _
            "FROM presupuesto " & _
            "WHERE (cod_cue = '" & f_strSqlTexto(txtCodigoPresupuesto.Text) & "' OR cod_equivalente = '" & f_strSqlTexto(txtCodigoPresupuesto.Text) & "') " & _
            "AND anno_pre ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)
        ' Only a single match fills the name. No match, or several matches (e.g. one account whose
        ' cod_cue and another whose cod_equivalente equal the text), clears it, which makes
        ' validation fail.
        If dtPresupuesto.Rows.Count = 1 Then
            txtCuentaPresupuesto.Text = dtPresupuesto.Rows(0).Item("nom_cue")
        Else
            txtCuentaPresupuesto.Text = ""
        End If
        dtCerrar(dtPresupuesto)
        Exit Sub
Err_CodPre:
        Dim strError As String = ""
        f_blnError(strError)
    End Sub

    ''' <summary>
    ''' Preloads the selector's m_strCodigo with the current debit code and tags the request in
    ''' g_strEnviar before showing it modally.
    ''' </summary>
    Private Sub btnSeleccionarCodigoDebito_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigoDebito.Click
        g_strEnviar = UCase("Codigo Debito Causacion Bonificacion")
        frmSelCueContabilidad.m_strCodigo = txtCodigoDebitoCausacion.Text
        frmSelCueContabilidad.ShowDialog()
        txtCodigoCreditoCausacion.Focus()
    End Sub

    Private Sub btnSeleccionarCodigoCredito_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigoCredito.Click
        g_strEnviar = UCase("Codigo Credito Causacion Bonificacion")
        frmSelCueContabilidad.m_strCodigo = txtCodigoCreditoCausacion.Text
        frmSelCueContabilidad.ShowDialog()
        btnAceptar.Focus()
    End Sub
    Private Sub txtValorBonificacion_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtValorBonificacion.Leave
        ' Rewrites the amount with group separators and no decimals, e.g. 1234567.6 shows as
        ' 1,234,568 under a culture that uses a comma separator.
        txtValorBonificacion.Text = Format(f_Val(txtValorBonificacion.Text), "N0")
    End Sub

    Private Sub txtPorcentajeBonificacion_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPorcentajeBonificacion.Leave
        ' Percentages keep four decimals, e.g. 2.5 becomes 2.5000 in a culture using a decimal
        ' point.
        txtPorcentajeBonificacion.Text = Format(f_Val(txtPorcentajeBonificacion.Text), "N4")
    End Sub

    Private Sub txtSalarioDesde_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSalarioDesde.Leave
        txtSalarioDesde.Text = Format(f_Val(txtSalarioDesde.Text), "N0")
    End Sub

    Private Sub txtSalarioHasta_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSalarioHasta.Leave
        txtSalarioHasta.Text = Format(f_Val(txtSalarioHasta.Text), "N0")
    End Sub

    Private Sub txtCodigoDebitoCausacion_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoDebitoCausacion.Leave
        txtCodigoCreditoCausacion.Focus()
    End Sub

    ''' <summary>
    ''' Resolves the debit code against traditional movement accounts of the current year. A unique
    ''' match also brings the linked NIIF code and name.
    ''' </summary>
    Private Sub txtCodigoDebitoCausacion_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoDebitoCausacion.TextChanged
        On Error GoTo Err_CodCue
        If txtCodigoDebitoCausacion.Text = "" Then Exit Sub
        Dim dtCueCont As DataTable = SqlS.f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov, cod_cue_niif, nom_cue_niif " & _
            "FROM contabilidad " & _
            "WHERE cod_cue = '" & f_strSqlTexto(txtCodigoDebitoCausacion.Text) & "' " & _
            "AND anno_con ='" & g_intAño & "' AND tradicional = 'S' and rec_mov = 'S'", g_strConexion)
        If dtCueCont.Rows.Count = 1 Then
            ' Writing the NIIF code raises txtCodigoDebitoCausacionniif_TextChanged, which looks
            ' the NIIF name up again by cod_cue_niif. The assignment on the next line then sets
            ' that name directly from this row.
            txtCodigoDebitoCausacionniif.Text = dtCueCont.Rows(0).Item("cod_cue_niif")
            txtCuentaDebitoCausacionniif.Text = dtCueCont.Rows(0).Item("nom_cue_niif")
            txtCuentaDebitoCausacion.Text = dtCueCont.Rows(0).Item("nom_cue")
        Else
            txtCuentaDebitoCausacion.Text = ""
            txtCodigoDebitoCausacionniif.Text = ""
            txtCuentaDebitoCausacionniif.Text = ""
        End If
        dtCerrar(dtCueCont)
        Exit Sub
Err_CodCue:
        Dim strError As String = ""
        f_blnError(strError)
    End Sub

    ''' <summary>
    ''' Leaving the credit code sends focus straight to Aceptar.
    ''' </summary>
    Private Sub txtCodigoCreditoCausacion_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoCreditoCausacion.Leave
        btnAceptar.Focus()
    End Sub

    ''' <summary>
    ''' Same lookup as for the debit code. It fills the credit name and its linked NIIF code and
    ''' name, or clears all three when the code does not match exactly one account.
    ''' </summary>
    Private Sub txtCodigoCreditoCausacion_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoCreditoCausacion.TextChanged
        On Error GoTo Err_CodCue
        If txtCodigoCreditoCausacion.Text = "" Then Exit Sub
        Dim dtCueCont As DataTable = SqlS.f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov, cod_cue_niif, nom_cue_niif " & _
            "FROM contabilidad " & _
            "WHERE cod_cue = '" & f_strSqlTexto(txtCodigoCreditoCausacion.Text) & "' " & _
            "AND anno_con ='" & g_intAño & "' AND tradicional = 'S' and rec_mov = 'S'", g_strConexion)
        If dtCueCont.Rows.Count = 1 Then
            txtCodigoCreditoCausacionniif.Text = dtCueCont.Rows(0).Item("cod_cue_niif")
            txtCuentaCreditoCausacionniif.Text = dtCueCont.Rows(0).Item("nom_cue_niif")
            txtCuentaCreditoCausacion.Text = dtCueCont.Rows(0).Item("nom_cue")
        Else
            txtCuentaCreditoCausacion.Text = ""
            txtCodigoCreditoCausacionniif.Text = ""
            txtCuentaCreditoCausacionniif.Text = ""
        End If
        dtCerrar(dtCueCont)
        Exit Sub
Err_CodCue:
        Dim strError As String = ""
        f_blnError(strError)
    End Sub

    Private Sub cboDepende_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDepende.SelectedIndexChanged
        ' Dependency code "1" enables only the fixed amount, and any other code enables only the
        ' percentage. This matches the rule in f_blnDatosCorrectos that exactly one of them be
        ' non-zero.
        If ItemData(cboDepende, cboDepende.SelectedIndex) = "1" Then
            ActDes(txtPorcentajeBonificacion, False, Nothing, "Vacio", "Vacio")
            ActDes(txtValorBonificacion, True, Nothing, "Vacio", "Vacio")
            txtValorBonificacion.Focus()
        Else
            ActDes(txtPorcentajeBonificacion, True, Nothing, "Vacio", "Vacio")
            ActDes(txtValorBonificacion, False, Nothing, "Vacio", "Vacio")
            txtPorcentajeBonificacion.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Before opening the selector, checks rbtsi and disables rbtno on it, then preloads
    ''' m_strCodigo with the current NIIF credit code.
    ''' </summary>
    Private Sub btnSeleccionarCodigoCreditoniif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigoCreditoniif.Click
        g_strEnviar = UCase("Codigo Credito Causacion Bonificacion niif")
        frmSelCueContabilidad.rbtsi.Checked = True
        frmSelCueContabilidad.rbtno.Enabled = False
        frmSelCueContabilidad.m_strCodigo = txtCodigoCreditoCausacionniif.Text
        frmSelCueContabilidad.ShowDialog()
        btnAceptar.Focus()
    End Sub

    ''' <summary>
    ''' Looks up the NIIF debit code by cod_cue_niif for the current year among movement accounts,
    ''' without the tradicional filter used for traditional codes. Exactly one match fills the NIIF
    ''' name; anything else clears it.
    ''' </summary>
    Private Sub txtCodigoDebitoCausacionniif_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoDebitoCausacionniif.TextChanged
        On Error GoTo Err_CodCue
        If txtCodigoDebitoCausacionniif.Text = "" Then Exit Sub
        Dim dtCueCont As DataTable = SqlS.f_dtDataTable("SELECT ide_contabilidad, cod_cue_niif, nom_cue, rec_mov, niif, nom_cue_niif " & _
            "FROM contabilidad " & _
            "WHERE cod_cue_niif = '" & f_strSqlTexto(txtCodigoDebitoCausacionniif.Text) & "' " & _
            "AND anno_con ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)
        If dtCueCont.Rows.Count = 1 Then
            txtCuentaDebitoCausacionniif.Text = dtCueCont.Rows(0).Item("nom_cue_niif")
        Else
            txtCuentaDebitoCausacionniif.Text = ""
        End If
        dtCerrar(dtCueCont)
        Exit Sub
Err_CodCue:
        Dim strError As String = ""
        f_blnError(strError)
    End Sub

    ''' <summary>
    ''' Same as the NIIF debit lookup, applied to the credit NIIF code and name.
    ''' </summary>
    Private Sub txtCodigoCreditoCausacionniif_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoCreditoCausacionniif.TextChanged
        On Error GoTo Err_CodCue
        If txtCodigoCreditoCausacionniif.Text = "" Then Exit Sub
        Dim dtCueCont As DataTable = SqlS.f_dtDataTable("SELECT ide_contabilidad, cod_cue_niif, nom_cue, rec_mov, niif, nom_cue_niif " & _
            "FROM contabilidad " & _
            "WHERE cod_cue_niif = '" & f_strSqlTexto(txtCodigoCreditoCausacionniif.Text) & "' " & _
            "AND anno_con ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)
        If dtCueCont.Rows.Count = 1 Then
            txtCuentaCreditoCausacionniif.Text = dtCueCont.Rows(0).Item("nom_cue_niif")
        Else
            txtCuentaCreditoCausacionniif.Text = ""
        End If
        dtCerrar(dtCueCont)
        Exit Sub
Err_CodCue:
        Dim strError As String = ""
        f_blnError(strError)
    End Sub

    ''' <summary>
    ''' Mirrors the NIIF credit picker; afterwards focus goes to the traditional credit code.
    ''' </summary>
    Private Sub btnSeleccionarCodigoDebitoniif_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigoDebitoniif.Click
        g_strEnviar = UCase("Codigo Debito Causacion Bonificacion niif")
        frmSelCueContabilidad.rbtsi.Checked = True
        frmSelCueContabilidad.rbtno.Enabled = False
        frmSelCueContabilidad.m_strCodigo = txtCodigoDebitoCausacionniif.Text
        frmSelCueContabilidad.ShowDialog()
        txtCodigoCreditoCausacion.Focus()
    End Sub

End Class
