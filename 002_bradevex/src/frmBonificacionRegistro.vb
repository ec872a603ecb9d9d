' Captures one bonus definition for the working year (g_intAño): a name, either a fixed amount or
' a percentage, a salary range, a budget account, debit and credit accrual accounts, and a
' "depende" category. Typing an account code looks up its name, and the filled name boxes are what
' validation later checks. On Aceptar the fields are validated and confirmed, then the record is
' inserted or updated inside a transaction on cn, depending on g_blnEditando. Before each account
' selection dialog opens, g_strEnviar is set to an uppercase tag.
Imports FirebirdSql.Data.FirebirdClient
Imports SySObjects

Public Class frmBonificacionRegistro
    ''' <summary>
    ''' Checks run in a fixed order and stop at the first failure, which shows a message and focuses
    ''' the offending box. The function keeps its default False unless every check passes. Amount
    ''' and percentage may not both be zero or both be positive. For example, 50000 and 0 passes,
    ''' while 10 and 10 is rejected.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        If Trim(txtNombreBonificacion.Text) = "" Then
            MsgBox("Debe ingresar el nombre de la bonificación.", MsgBoxStyle.Information, g_strApp)
            txtNombreBonificacion.Focus()
        ElseIf f_Val(txtValorBonificacion.Text) = 0 And f_Val(txtPorcentajeBonificacion.Text) = 0 Then
            MsgBox("Debe ingresar un valor o porcentaje para la bonificación.", MsgBoxStyle.Information, g_strApp)
            txtValorBonificacion.Focus()
        ElseIf f_Val(txtValorBonificacion.Text) > 0 And f_Val(txtPorcentajeBonificacion.Text) > 0 Then
            MsgBox("Debe ingresar un valor o porcentaje para la bonificación.", MsgBoxStyle.Information, g_strApp)
            txtValorBonificacion.Focus()
        ElseIf f_Val(txtSalarioHasta.Text) = 0 Then
            MsgBox("Debe ingresar un valor del salario hasta de la bonificación.", MsgBoxStyle.Information, g_strApp)
            txtSalarioHasta.Focus()
        ElseIf f_Val(txtSalarioDesde.Text) > f_Val(txtSalarioHasta.Text) Then
            MsgBox("Debe ingresar un valor del salario hasta de la bonificación.", MsgBoxStyle.Information, g_strApp)
            txtSalarioHasta.Focus()
        ElseIf txtCuentaPresupuesto.Text = "" Then
            MsgBox("Debe ingresar una cuenta de presupuesto para la bonificación.", MsgBoxStyle.Information, g_strApp)
            txtCodigoPresupuesto.Focus()
        ElseIf txtCuentaDebitoCausacion.Text = "" Then
            MsgBox("Debe ingresar una cuenta contable para la bonificación.", MsgBoxStyle.Information, g_strApp)
            txtCodigoDebitoCausacion.Focus()
        ElseIf txtCuentaCreditoCausacion.Text = "" Then
            MsgBox("Debe ingresar una cuenta contable para la bonificación.", MsgBoxStyle.Information, g_strApp)
            txtCodigoCreditoCausacion.Focus()
        Else
            f_blnDatosCorrectos = True
        End If
    End Function

    ''' <summary>
    ''' Errors are not handled here. They propagate to btnAceptar_Click's On Error handler, which
    ''' rolls back g_Tran, so the form stays open after a failure.
    ''' </summary>
    Private Sub Guardar_Bonificación()
        If g_blnEditando = False Then
            ' The duplicate check, by name within the working year, runs only for new records. An
            ' edit is not checked against other names.
            If f_blnEncontrado("nom_bonificacion", "nom_bonificacion ='" & Replace(txtNombreBonificacion.Text, "'", "''") & "' AND año_bonificacion ='" & g_intAño & "'", "ide_bonificacion", g_strConexion) Then
                MsgBox("La bonificación ya encuentra registrada.", MsgBoxStyle.Information, g_strApp)
                txtNombreBonificacion.Focus()
                Exit Sub
            End If
            ' The transaction is opened before f_strMaximoMas1 runs, so the next id is read on the
            ' same connection and transaction as the insert that uses it.
            g_Tran = cn.BeginTransaction()
            ' Numbers go through Str, which always writes "." as the decimal separator and adds a
            ' leading space for non-negative values. Text fields have single quotes doubled.
            f_intSQL("INSERT INTO nom_bonificacion (ide_bonificacion, nom_bonificacion, año_bonificacion, val_bonificacion, por_bonificacion, sal_desde, sal_hasta, cod_cuenta_presupuesto, nom_cuenta_presupuesto, cod_cuenta_debito_causacion, nom_cuenta_debito_causacion, cod_cuenta_credito_causacion, nom_cuenta_credito_causacion, cod_depende) VALUES ('" & _
                     f_strMaximoMas1("nom_bonificacion", "ide_bonificacion", cn, g_Tran) & "','" & _
                     Replace(txtNombreBonificacion.Text, "'", "''") & "','" & _
                     g_intAño & "','" & _
                     Str(f_Val(txtValorBonificacion.Text)) & "','" & _
                     Str(f_Val(txtPorcentajeBonificacion.Text)) & "','" & _
                     Str(f_Val(txtSalarioDesde.Text)) & "','" & _
                     Str(f_Val(txtSalarioHasta.Text)) & "','" & _
                     Replace(txtCodigoPresupuesto.Text, "'", "''") & "','" & _
                     Replace(txtCuentaPresupuesto.Text, "'", "''") & "','" & _
                     Replace(txtCodigoDebitoCausacion.Text, "'", "''") & "','" & _
                     Replace(txtCuentaDebitoCausacion.Text, "'", "''") & "','" & _
                     Replace(txtCodigoCreditoCausacion.Text, "'", "''") & "','" & _
                     Replace(txtCuentaCreditoCausacion.Text, "'", "''") & "','" & _
                     ItemData(cboDepende, cboDepende.SelectedIndex) & _
                     "')", _
                    cn, g_Tran)
            g_Tran.Commit()
        Else
            g_Tran = cn.BeginTransaction()
            ' The row to update is identified by the current row of frmBonificacion's grid, so
            ' that form must be open with a row selected. The duplicate name check does not apply
            ' here.
            f_intSQL( _
            "UPDATE nom_bonificacion SET " & _
                    "nom_bonificacion ='" & Replace(txtNombreBonificacion.Text, "'", "''") & "', " & _
                    "val_bonificacion ='" & Str(f_Val(txtValorBonificacion.Text)) & "', " & _
                    "por_bonificacion ='" & Str(f_Val(txtPorcentajeBonificacion.Text)) & "', " & _
                    "sal_desde ='" & Str(f_Val(txtSalarioDesde.Text)) & "', " & _
                    "sal_hasta ='" & Str(f_Val(txtSalarioHasta.Text)) & "', " & _
                    "cod_cuenta_presupuesto ='" & Replace(txtCodigoPresupuesto.Text, "'", "''") & "', " & _
                    "nom_cuenta_presupuesto ='" & Replace(txtCuentaPresupuesto.Text, "'", "''") & "', " & _
                    "cod_cuenta_debito_causacion ='" & Replace(txtCodigoDebitoCausacion.Text, "'", "''") & "', " & _
                    "nom_cuenta_debito_causacion ='" & Replace(txtCuentaDebitoCausacion.Text, "'", "''") & "', " & _
                    "cod_cuenta_credito_causacion ='" & Replace(txtCodigoCreditoCausacion.Text, "'", "''") & "', " & _
                    "nom_cuenta_credito_causacion ='" & Replace(txtCuentaCreditoCausacion.Text, "'", "''") & "', " & _
                     "cod_depende ='" & ItemData(cboDepende, cboDepende.SelectedIndex) & "' " & _
            "WHERE ide_bonificacion ='" & frmBonificacion.dgvBonificacion.Rows.Item(frmBonificacion.dgvBonificacion.CurrentRow.Index).Cells.Item("ide_bonificacion").Value & "'", _
                    cn, g_Tran)
            g_Tran.Commit()
        End If
        ' The form closes in both branches, but only after a commit.
        Me.Close()
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        ' Validation runs before the confirmation prompt, so the user is asked to confirm only
        ' data that passed every check.
        If f_blnDatosCorrectos() = False Then Exit Sub
        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, g_strApp) = MsgBoxResult.No Then Exit Sub
        On Error GoTo L0
        Guardar_Bonificación()
        Me.DialogResult = Windows.Forms.DialogResult.OK
' Execution reaches L0 after a successful save as well. DeshacerTransaccion runs only when
' f_blnError returns True.
L0:
        If f_blnError("") Then
            DeshacerTransaccion(g_Tran)
        End If
    End Sub

    Private Sub frmBonificacionRegistro_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The form is disposed on close, so a closed instance cannot be shown again.
        Me.Dispose()
    End Sub

    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Errors while loading the button images are ignored, so a missing resource does not stop
        ' the form from opening. GoTo 0 then turns normal error handling back on.
        On Error Resume Next
        btnAceptar.Image = My.Resources.Recursos.guardar16
        btnCancelar.Image = My.Resources.Recursos.cancelar16
        On Error GoTo 0
    End Sub

    Public Sub New()
        InitializeComponent()
        ' The combo is filled right after InitializeComponent because the control must exist
        ' first. A dependence index of -1 is passed through as given.
        LlenarObjeto("nom_auxilio_deduccion_depende", "nom_depende", "cod_depende", "", "nom_depende", cboDepende, g_strConexion, -1)
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click

        Me.Close()
    End Sub

    Private Sub btnSeleccionarCodigoPresupuesto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigoPresupuesto.Click

        ' After the dialog closes, focus moves on to the debit account code.
        g_strEnviar = UCase("Codigo Presupuesto Bonificacion")
        frmSelCuePresupuesto.ShowDialog()
        txtCodigoDebitoCausacion.Focus()

    End Sub

    ''' <summary>
    ''' Leaving this box always sends focus to the debit code, overriding the normal tab order.
    ''' </summary>
    Private Sub txtCodigoPresupuesto_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoPresupuesto.Leave
        txtCodigoDebitoCausacion.Focus()
    End Sub

    Private Sub txtCodigoPresupuesto_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoPresupuesto.TextChanged
        Dim dt As DataTable
        On Error GoTo L0
        ' An empty code returns early without clearing txtCuentaPresupuesto, so the name box keeps
        ' whatever it last held.
        If txtCodigoPresupuesto.Text = "" Then Exit Sub
        ' The typed code can match either cod_cue or cod_equivalente. Only movement accounts
        ' (rec_mov = 'S') of the working year qualify.
        dt = f_dtDataTable("SELECT ide_presupuesto, cod_cue, cod_equivalente, nom_cue, rec_mov FROM presupuesto WHERE (cod_cue = '" & _
                Replace(txtCodigoPresupuesto.Text, "'", "''") & "' OR cod_equivalente = '" & _
                Replace(txtCodigoPresupuesto.Text, "'", "''") & _
               "') AND anno_pre ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)
        ' Exactly one row is required. If the code matches one account's cod_cue and another's
        ' cod_equivalente, two rows come back and the name is cleared.
        If dt.Rows.Count = 1 Then
            txtCuentaPresupuesto.Text = dt.Rows(0).Item("nom_cue")
        Else
            txtCuentaPresupuesto.Text = ""
        End If
        ' The table is closed only on the success path. An error jumps to L0 and skips dtCerrar.
        dtCerrar(dt)
        Exit Sub
L0:
        f_blnError("")
    End Sub

    Private Sub btnSeleccionarCodigoDebito_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigoDebito.Click
        ' The same accounting selection dialog is used for debit and credit, and the tag set here
        ' is the only difference between the two calls.
        g_strEnviar = UCase("Codigo Debito Causacion Bonificacion")
        frmSelCueContabilidad.ShowDialog()
        txtCodigoCreditoCausacion.Focus()
    End Sub

    Private Sub btnSeleccionarCodigoCredito_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigoCredito.Click
        g_strEnviar = UCase("Codigo Credito Causacion Bonificacion")
        frmSelCueContabilidad.ShowDialog()
        btnAceptar.Focus()
    End Sub

    Private Sub txtValorBonificacion_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValorBonificacion.Leave
        ' Leaving the box rounds the amount to a whole number with group separators. For example,
        ' 1234567.8 shows as 1,234,568 in a comma-grouping culture.
        txtValorBonificacion.Text = Format(f_Val(txtValorBonificacion.Text), "N0")
    End Sub

    Private Sub txtPorcentajeBonificacion_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPorcentajeBonificacion.Leave
        ' The percentage is kept to four decimals, so 2.5 shows as 2.5000.
        txtPorcentajeBonificacion.Text = Format(f_Val(txtPorcentajeBonificacion.Text), "N4")
    End Sub

    Private Sub txtSalarioDesde_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSalarioDesde.Leave
        txtSalarioDesde.Text = Format(f_Val(txtSalarioDesde.Text), "N0")
    End Sub

    Private Sub txtSalarioHasta_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSalarioHasta.Leave
        txtSalarioHasta.Text = Format(f_Val(txtSalarioHasta.Text), "N0")
    End Sub

    Private Sub txtCodigoDebitoCausacion_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoDebitoCausacion.Leave
        txtCodigoCreditoCausacion.Focus()
    End Sub

    Private Sub txtCodigoDebitoCausacion_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoDebitoCausacion.TextChanged
        Dim dt As DataTable
        On Error GoTo L0
        If txtCodigoDebitoCausacion.Text = "" Then Exit Sub
        ' Debit and credit lookups match only cod_cue in the accounting plan, unlike the budget
        ' lookup, which also accepts cod_equivalente. The year and movement filters are the same.
        dt = f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov FROM contabilidad WHERE cod_cue = '" & _
                Replace(txtCodigoDebitoCausacion.Text, "'", "''") & _
               "' AND anno_con ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)
        If dt.Rows.Count = 1 Then
            txtCuentaDebitoCausacion.Text = dt.Rows(0).Item("nom_cue")
        Else
            txtCuentaDebitoCausacion.Text = ""
        End If
        dtCerrar(dt)
        Exit Sub
L0:
        f_blnError("")
    End Sub

    Private Sub txtCodigoCreditoCausacion_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoCreditoCausacion.Leave
        btnAceptar.Focus()
    End Sub

    ''' <summary>
    ''' The logic mirrors the debit lookup, but fills the credit name box. Leaving it blank likewise
    ''' keeps the previous name.
    ''' </summary>
    Private Sub txtCodigoCreditoCausacion_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoCreditoCausacion.TextChanged
        Dim dt As DataTable
        On Error GoTo L0
        If txtCodigoCreditoCausacion.Text = "" Then Exit Sub
        dt = f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov FROM contabilidad WHERE cod_cue = '" & _
                Replace(txtCodigoCreditoCausacion.Text, "'", "''") & _
               "' AND anno_con ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)
        If dt.Rows.Count = 1 Then
            txtCuentaCreditoCausacion.Text = dt.Rows(0).Item("nom_cue")
        Else
            txtCuentaCreditoCausacion.Text = ""
        End If
        dtCerrar(dt)
        Exit Sub
L0:
        f_blnError("")
    End Sub

    Private Sub cboDepende_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDepende.SelectedIndexChanged
        ' Category "1" enables only the fixed amount, and any other category enables only the
        ' percentage. This pairs with validation, which requires exactly one of the two to be
        ' positive.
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
End Class
