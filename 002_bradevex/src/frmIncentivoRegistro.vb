' Registers a new bonus record in nom_incentivo for the working year g_intAño, or edits an
' existing one. Accept runs f_blnDatosCorrectos, asks for confirmation, then Guardar_Incentivo
' inserts or updates inside a transaction on cn kept in g_Tran; if an error is trapped there,
' btnAceptar_Click rolls that transaction back. Typing an account code looks up its name in
' presupuesto or contabilidad for the same year, and validation requires those name boxes.
' cboDepende, filled in the constructor, decides whether the fixed value or the percentage box is
' enabled.
Option Explicit On

Public Class frmIncentivoRegistro

    ''' <summary>
    ''' Checks run in order and stop at the first failure, which shows a message and focuses a
    ''' control. The result is True only when every check passes; otherwise it keeps its default of
    ''' False. Exactly one of value and percentage must be nonzero. For example, value 0 with
    ''' percentage 0 fails the second check, and value 1,000 with percentage 5 fails the third.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        If Trim(txtNombreIncentivo.Text) = "" Then
            MsgBox("Debe ingresar el nombre de la bonificación.", MsgBoxStyle.Information, g_strApp)
            txtNombreIncentivo.Focus()

        ElseIf f_Val(txtValorIncentivo.Text) = 0 And f_Val(txtPorcentajeIncentivo.Text) = 0 Then
            MsgBox("Debe ingresar un valor o porcentaje para la bonificación.", MsgBoxStyle.Information, g_strApp)
            txtValorIncentivo.Focus()

        ElseIf f_Val(txtValorIncentivo.Text) > 0 And f_Val(txtPorcentajeIncentivo.Text) > 0 Then
            MsgBox("Debe ingresar un valor o porcentaje para la bonificación.", MsgBoxStyle.Information, g_strApp)
            txtValorIncentivo.Focus()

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
    ''' Called only after validation and confirmation. It raises no handling of its own, so a
    ''' database error is caught by the handler in btnAceptar_Click, which rolls back g_Tran.
    ''' </summary>
    Private Sub Guardar_Incentivo()
        Select Case g_blnEditando

            Case False
                ' The duplicate check applies only to new records and compares the name within the
                ' current year. The same name may exist in other years.
                If SqlS.f_blnEncontrado("nom_incentivo", "nom_incentivo ='" & Replace(txtNombreIncentivo.Text, "'", "''") & "' AND año_incentivo ='" & g_intAño & "'", "ide_incentivo", g_strConexion) Then
                    MsgBox("El incentivo ya encuentra registrado.", MsgBoxStyle.Information, g_strApp)
                    txtNombreIncentivo.Focus()
                    Exit Sub
                End If

                ' The transaction starts after the duplicate check, so the check itself runs
                ' outside it on g_strConexion.
                g_Tran = cn.BeginTransaction

                ' The new id comes from f_strMaximoMas1 evaluated on the same connection and
                ' transaction as the insert. Numbers go through Str, which always writes '.' as
                ' the decimal separator whatever the regional settings, and text has single quotes
                ' doubled.
                SqlS.f_intSQL("INSERT INTO nom_incentivo (" & "ide_incentivo" & ", " & _
                                            "nom_incentivo" & ", " & _
                                            "año_incentivo" & ", " & _
                                            "val_incentivo" & ", " & _
                                            "por_incentivo" & ", " & _
                                            "sal_desde" & ", " & _
                                            "sal_hasta" & ", " & _
                                            "cod_cuenta_presupuesto" & ", " & _
                                            "nom_cuenta_presupuesto" & ", " & _
                                            "cod_cuenta_debito_causacion" & ", " & _
                                            "nom_cuenta_debito_causacion" & ", " & _
                                            "cod_cuenta_credito_causacion" & ", " & _
                                            "nom_cuenta_credito_causacion" & ", " & _
                                            "cod_depende" & _
                                            ") VALUES ('" & SqlS.f_strMaximoMas1("nom_incentivo", "ide_incentivo", cn, g_Tran) & "','" & _
                                            Replace(txtNombreIncentivo.Text, "'", "''") & "','" & _
                                            g_intAño & "','" & _
                                            Str(f_Val(txtValorIncentivo.Text)) & "','" & _
                                            Str(f_Val(txtPorcentajeIncentivo.Text)) & "','" & _
                                            Str(f_Val(txtSalarioDesde.Text)) & "','" & _
                                            Str(f_Val(txtSalarioHasta.Text)) & "','" & _
                                            Replace(txtCodigoPresupuesto.Text, "'", "''") & "','" & _
                                            Replace(txtCuentaPresupuesto.Text, "'", "''") & "','" & _
                                            Replace(txtCodigoDebitoCausacion.Text, "'", "''") & "','" & _
                                            Replace(txtCuentaDebitoCausacion.Text, "'", "''") & "','" & _
                                            Replace(txtCodigoCreditoCausacion.Text, "'", "''") & "','" & _
                                            Replace(txtCuentaCreditoCausacion.Text, "'", "''") & "','" & _
                                            ItemData(cboDepende, cboDepende.SelectedIndex) & "')", cn, g_Tran)

                g_Tran.Commit()

            Case True
                ' The edit branch leaves año_incentivo untouched and runs no duplicate check.
                g_Tran = cn.BeginTransaction

                ' The row to update is identified by ide_incentivo of the current row in
                ' frmIncentivo.dgvIncentivo. That grid must therefore still have a current row
                ' while this form is open.
                SqlS.f_intSQL("UPDATE nom_incentivo SET " & _
                                            "nom_incentivo" & " ='" & Replace(txtNombreIncentivo.Text, "'", "''") & "', " & _
                                            "val_incentivo" & " ='" & Str(txtValorIncentivo.Text) & "', " & _
                                            "por_incentivo" & " ='" & Str(txtPorcentajeIncentivo.Text) & "', " & _
                                            "sal_desde" & " ='" & Str(txtSalarioDesde.Text) & "', " & _
                                            "sal_hasta" & " ='" & Str(txtSalarioHasta.Text) & "', " & _
                                            "cod_cuenta_presupuesto" & " ='" & Replace(txtCodigoPresupuesto.Text, "'", "''") & "', " & _
                                            "nom_cuenta_presupuesto" & " ='" & Replace(txtCuentaPresupuesto.Text, "'", "''") & "', " & _
                                            "cod_cuenta_debito_causacion" & " ='" & Replace(txtCodigoDebitoCausacion.Text, "'", "''") & "', " & _
                                            "nom_cuenta_debito_causacion" & " ='" & Replace(txtCuentaDebitoCausacion.Text, "'", "''") & "', " & _
                                            "cod_cuenta_credito_causacion" & " ='" & Replace(txtCodigoCreditoCausacion.Text, "'", "''") & "', " & _
                                            "nom_cuenta_credito_causacion" & " ='" & Replace(txtCuentaCreditoCausacion.Text, "'", "''") & "', " & _
                                            "cod_depende" & " ='" & ItemData(cboDepende, cboDepende.SelectedIndex) & "' " & _
                                            "WHERE ide_incentivo" & " ='" & frmIncentivo.dgvIncentivo.Rows.Item(frmIncentivo.dgvIncentivo.CurrentRow.Index).Cells("ide_incentivo").Value & "'", cn, g_Tran)

                g_Tran.Commit()
        End Select

        ' DialogResult OK is set only after a commit, so the caller can tell a save from a cancel.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        ' The error trap is armed only after validation and confirmation succeed, so those steps
        ' never reach the rollback path.
        If Not f_blnDatosCorrectos() Then Exit Sub
        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp) = MsgBoxResult.No Then Exit Sub
        On Error GoTo L0

        Call Guardar_Incentivo()

' Control reaches L0 both after a normal save and after a trapped error. The rollback runs only
' when f_blnError returns True.
L0:
        If f_blnError() Then
            Call SqlS.DeshacerTransaccion(g_Tran)
        End If
    End Sub

    Private Sub frmIncentivoRegistro_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Disposing on close releases the instance, so each use needs a freshly constructed form.
        Me.Dispose()
    End Sub

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Errors while loading the button images are ignored, so a missing resource does not stop
        ' the form from opening.
        On Error Resume Next
        btnAceptar.Image = My.Resources.Recursos.guardar16
        btnCancelar.Image = My.Resources.Recursos.cancelar16
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' The dependency combo is filled from nom_auxilio_deduccion_depende, ordered by nom_depende,
    ''' with cod_depende as item data.
    ''' </summary>
    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Call SqlS.LlenarObjeto("nom_auxilio_deduccion_depende", "nom_depende", "cod_depende", "", "nom_depende", cboDepende, g_strConexion, -1)
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub


    Private Sub btnSeleccionarCodigoPresupuesto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigoPresupuesto.Click
        ' g_strEnviar tells the shared selection form which field is asking. It is shown modally,
        ' and focus moves on only after it closes.
        g_strEnviar = UCase("Codigo Presupuesto Incentivo")
        frmSelCuePresupuesto.ShowDialog()
        txtCodigoDebitoCausacion.Focus()
    End Sub
    Private Sub txtCodigoPresupuesto_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoPresupuesto.Leave
        txtCodigoDebitoCausacion.Focus()
    End Sub
    ''' <summary>
    ''' An emptied code clears the account name and returns early.
    ''' </summary>
    Private Sub txtCodigoPresupuesto_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoPresupuesto.TextChanged
        ' The lookup matches the code against either cod_cue or cod_equivalente, limited to the
        ' working year and to rows with rec_mov = 'S'.
        Dim dt As DataTable
        On Error GoTo L0

        If txtCodigoPresupuesto.Text = "" Then
            txtCuentaPresupuesto.Text = ""
            Exit Sub
        End If

        dt = SqlS.f_dtDataTable("SELECT ide_presupuesto, cod_cue, cod_equivalente, nom_cue, rec_mov FROM presupuesto WHERE (cod_cue = '" & Replace(txtCodigoPresupuesto.Text, "'", "''") & _
                                    "' OR cod_equivalente = '" & Replace(txtCodigoPresupuesto.Text, "'", "''") & _
                                    "') AND anno_pre ='" & g_intAño & "'" & _
                                    " AND rec_mov = 'S'", g_strConexion)

        ' A name is shown only for exactly one match. If a code equals one account's cod_cue and
        ' another's cod_equivalente, two rows come back and the name is cleared.
        If dt.Rows.Count = 1 Then
            txtCuentaPresupuesto.Text = dt.Rows(0)("nom_cue")
        Else
            txtCuentaPresupuesto.Text = ""
        End If

        Call dtCerrar(dt)
        Exit Sub
' Errors are only reported here, and the name box keeps whatever it held before.
L0:
        f_blnError()
    End Sub

    Private Sub btnSeleccionarCodigoDebito_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigoDebito.Click
        ' The same contabilidad selector serves both the debit and the credit code; g_strEnviar
        ' tells it which one is asking.
        g_strEnviar = UCase("Codigo Debito Causacion Incentivo")
        frmSelCueContabilidad.ShowDialog()
        txtCodigoCreditoCausacion.Focus()
    End Sub
    Private Sub btnSeleccionarCodigoCredito_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigoCredito.Click
        g_strEnviar = UCase("Codigo Credito Causacion Incentivo")
        frmSelCueContabilidad.ShowDialog()
        btnAceptar.Focus()
    End Sub
    Private Sub txtValorIncentivo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValorIncentivo.Leave
        ' The text is normalised to a whole number with group separators. For example, 1234.6
        ' becomes 1,235 in a culture that uses commas for grouping.
        txtValorIncentivo.Text = Format(f_Val(txtValorIncentivo.Text), "N0")
    End Sub
    Private Sub txtPorcentajeIncentivo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPorcentajeIncentivo.Leave
        ' The percentage keeps four decimals, so 5 is shown as 5.0000 in a culture that uses '.'
        ' for decimals.
        txtPorcentajeIncentivo.Text = Format(f_Val(txtPorcentajeIncentivo.Text), "N4")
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
    Private Sub txtCodigoDebitoCausacion_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoDebitoCausacion.TextChanged
        Dim dt As DataTable
        On Error GoTo L0

        ' Unlike the budget code box, emptying this code returns without clearing the account
        ' name, so the previous name remains and still satisfies validation.
        If txtCodigoDebitoCausacion.Text = "" Then Exit Sub

        ' The lookup matches cod_cue only, for the working year and rows with rec_mov = 'S'. A
        ' name is filled only for exactly one row.
        dt = SqlS.f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov FROM contabilidad WHERE cod_cue = '" & Replace(txtCodigoDebitoCausacion.Text, "'", "''") & "' AND anno_con ='" & g_intAño & "'" & " AND rec_mov = 'S'", g_strConexion)

        If dt.Rows.Count = 1 Then
            txtCuentaDebitoCausacion.Text = dt.Rows(0)("nom_cue")
        Else
            txtCuentaDebitoCausacion.Text = ""
        End If

        Call dtCerrar(dt)
        Exit Sub
L0:
        f_blnError()
    End Sub

    Private Sub txtCodigoCreditoCausacion_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoCreditoCausacion.Leave
        btnAceptar.Focus()
    End Sub
    Private Sub txtCodigoCreditoCausacion_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoCreditoCausacion.TextChanged
        Dim dt As DataTable
        On Error GoTo L0

        ' An empty credit code likewise leaves the previous credit account name in place.
        If txtCodigoCreditoCausacion.Text = "" Then Exit Sub

        dt = SqlS.f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov FROM contabilidad WHERE cod_cue = '" & Replace(txtCodigoCreditoCausacion.Text, "'", "''") & "' AND anno_con ='" & g_intAño & "'" & " AND rec_mov = 'S'", g_strConexion)

        If dt.Rows.Count = 1 Then
            txtCuentaCreditoCausacion.Text = dt.Rows(0)("nom_cue")
        Else
            txtCuentaCreditoCausacion.Text = ""
        End If

        Call dtCerrar(dt)
        Exit Sub
L0:
        f_blnError()
    End Sub

    Private Sub cboDepende_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDepende.SelectedIndexChanged
        ' Dependency code "1" enables only the fixed value box, and any other code enables only
        ' the percentage box. This steers the user toward the one field that validation accepts.
        Select Case ItemData(cboDepende, cboDepende.SelectedIndex)
            Case "1"
                ActDes(txtPorcentajeIncentivo, False, Nothing, "Vacio", "Vacio")
                ActDes(txtValorIncentivo, True, Nothing, "Vacio", "Vacio")
                txtValorIncentivo.Focus()
            Case Else
                ActDes(txtPorcentajeIncentivo, True, Nothing, "Vacio", "Vacio")
                ActDes(txtValorIncentivo, False, Nothing, "Vacio", "Vacio")
                txtPorcentajeIncentivo.Focus()
        End Select
    End Sub
End Class
