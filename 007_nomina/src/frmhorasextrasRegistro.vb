''' <summary>
''' A form for entering or changing one overtime-hour record in nom_horasextras for the year in
''' g_intAño. On accept, f_blnDatosCorrectos checks the fields and Guardar_Bonificación either
''' updates the row selected in frmhorasextras.dgvBonificacion or inserts a new one, depending on
''' g_blnEditando. Typing an account code runs a lookup that fills the matching name box. A
''' traditional debit or credit match also writes the NIIF code, whose own TextChanged handler then
''' fills the NIIF name. The selection buttons set g_strEnviar before opening a shared selection
''' dialog, and cboDepende decides whether the fixed value or the percentage box is the one in use.
''' </summary>
Public Class frmhorasextrasRegistro
    ''' <summary>
    ''' Checks run in order and stop at the first failure, which shows a message and moves focus.
    ''' Since only the final Else returns True, any failure ends with the function's default False.
    ''' Exactly one of value or percentage must be nonzero: value 5000 with percentage 0 passes,
    ''' while both 0 or both above 0 fail with the same message.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        If Trim(txtNombreBonificacion.Text) = "" Then
            MsgBox("Debe ingresar el nombre de la hora extra.", MsgBoxStyle.Information, g_strApp)
            Call txtNombreBonificacion.Focus()
        ElseIf pg.f_Val(Me.txtValorBonificacion.Text) = 0 And pg.f_Val(Me.txtPorcentajeBonificacion.Text) = 0 Then
            MsgBox("Debe ingresar un valor o porcentaje para la hora extra.", MsgBoxStyle.Information, g_strApp)
            Call txtValorBonificacion.Focus()
        ElseIf pg.f_Val(Me.txtValorBonificacion.Text) > 0 And pg.f_Val(Me.txtPorcentajeBonificacion.Text) > 0 Then
            MsgBox("Debe ingresar un valor o porcentaje para la hora extra.", MsgBoxStyle.Information, g_strApp)
            Call txtValorBonificacion.Focus()
        ElseIf pg.f_Val(Me.txtSalarioHasta.Text) = 0 Then
            MsgBox("Debe ingresar un valor del salario hasta de la hora extra.", MsgBoxStyle.Information, g_strApp)
            Call Me.txtSalarioHasta.Focus()
        ElseIf pg.f_Val(Me.txtSalarioDesde.Text) = 0 And pg.f_Val(Me.txtSalarioHasta.Text) = 0 Then
            MsgBox("Debe ingresar un valor del salario hasta de la hora extra.", MsgBoxStyle.Information, g_strApp)
            Call Me.txtSalarioHasta.Focus()
        ElseIf Me.txtCuentaPresupuesto.Text = "" Then
            MsgBox("Debe ingresar una cuenta de presupuesto para la hora extra.", MsgBoxStyle.Information, g_strApp)
            Call Me.txtCodigoPresupuesto.Focus()
        ElseIf Me.txtCuentaDebitoCausacion.Text = "" Then
            MsgBox("Debe ingresar una cuenta contable para la hora extra.", MsgBoxStyle.Information, g_strApp)
            Call Me.txtCodigoDebitoCausacion.Focus()
        ElseIf Me.txtCuentaCreditoCausacion.Text = "" Then
            MsgBox("Debe ingresar una cuenta contable para la hora extra.", MsgBoxStyle.Information, g_strApp)
            Call Me.txtCodigoCreditoCausacion.Focus()
        Else
            Return True
        End If
    End Function

    'Duplica las comillas simples para usar el texto dentro de una cadena SQL.
    Private Function f_strSqlTexto(ByVal strValor As String) As String
        ' Example: a name typed as O'Neil is sent as O''Neil, so the quote stays inside the SQL
        ' literal.
        Return Replace(strValor, "'", "''")
    End Function

    ''' <summary>
    ''' Writes the record and then closes the form. It is reached only after validation in
    ''' btnAceptar_Click. Any error raised here goes to that handler's Salir label, so the Me.Close
    ''' at the end is skipped on failure.
    ''' </summary>
    Private Sub Guardar_Bonificación()
        ' blnSqlTran is a constant True, so the inner Select always takes the transaction path.
        Const blnSqlTran As Boolean = True
        Select Case g_blnEditando
            Case True
                Select Case blnSqlTran
                    Case True
                        ' g_Tran is assigned from cn.BeginTransaction and passed to the statement.
                        ' It is committed only if the statement returns, and otherwise it is left
                        ' for the caller's error path.
                        g_Tran = cn.BeginTransaction
                        ' The row to update is identified by the ide_horasextras cell of
                        ' frmhorasextras' current grid row, so that grid must still have a current
                        ' row when saving in edit mode.
                        SqlS.f_intSQL("UPDATE nom_horasextras SET nom_horasextras ='" & f_strSqlTexto(txtNombreBonificacion.Text) & "', val_horasextras ='" & Str(txtValorBonificacion.Text) & "', por_horasextras ='" & Str(txtPorcentajeBonificacion.Text) & "', sal_desde ='" & Str(Me.txtSalarioDesde.Text) & "', sal_hasta ='" & Str(Me.txtSalarioHasta.Text) & "', cod_cuenta_presupuesto ='" & f_strSqlTexto(Me.txtCodigoPresupuesto.Text) & "', nom_cuenta_presupuesto ='" & f_strSqlTexto(Me.txtCuentaPresupuesto.Text) & "', cod_cuenta_debito_causacion ='" & f_strSqlTexto(Me.txtCodigoDebitoCausacion.Text) & "', nom_cuenta_debito_causacion ='" & f_strSqlTexto(Me.txtCuentaDebitoCausacion.Text) & "', cod_cuenta_credito_causacion ='" & f_strSqlTexto(Me.txtCodigoCreditoCausacion.Text) & "', nom_cuenta_credito_causacion ='" & f_strSqlTexto(Me.txtCuentaCreditoCausacion.Text) & "', cod_depende ='" & pg.ItemData(cboDepende, cboDepende.SelectedIndex) & "' WHERE ide_horasextras ='" & frmhorasextras.dgvBonificacion.Rows(frmhorasextras.dgvBonificacion.CurrentRow.Index).Cells("ide_horasextras").Value & "'", cn, g_Tran)
                        g_Tran.Commit()
                End Select
            Case False
                ' The duplicate test matches on name plus year, so the same name may exist in a
                ' different year. A hit exits before Me.Close, which keeps the form open with
                ' focus on the name box.
                If SqlS.f_blnEncontrado("nom_horasextras", "nom_horasextras ='" & f_strSqlTexto(Me.txtNombreBonificacion.Text) & "' AND año_horasextras ='" & CStr(g_intAño) & "'", "ide_horasextras", g_strConexion) Then
                    MsgBox("La hora extra ya encuentra registrada.", MsgBoxStyle.Information, g_strApp)
                    Call Me.txtNombreBonificacion.Focus()
                    Exit Sub
                Else
                    g_Tran = cn.BeginTransaction
                    ' The new ide_horasextras comes from SqlS.f_strMaximoMas1 under the same
                    ' g_Tran, ahead of the other values. The NIIF code and name boxes are included
                    ' here alongside the traditional accounts.
                    SqlS.f_intSQL("INSERT INTO nom_horasextras (ide_horasextras, nom_horasextras, año_horasextras, val_horasextras, por_horasextras, sal_desde, sal_hasta, cod_cuenta_presupuesto, nom_cuenta_presupuesto, cod_cuenta_debito_causacion, nom_cuenta_debito_causacion, cod_cuenta_credito_causacion, nom_cuenta_credito_causacion, cod_cuenta_debito_causacion_niif, nom_cuenta_debito_causacion_niif, cod_cuenta_credito_causacion_niif, nom_cuenta_credito_causacion_niif, cod_depende) VALUES ('" & SqlS.f_strMaximoMas1("nom_horasextras", "ide_horasextras", cn, g_Tran) & "','" & f_strSqlTexto(txtNombreBonificacion.Text) & "','" & g_intAño & "','" & Str(txtValorBonificacion.Text) & "','" & Str(txtPorcentajeBonificacion.Text) & "','" & Str(Me.txtSalarioDesde.Text) & "','" & Str(Me.txtSalarioHasta.Text) & "','" & f_strSqlTexto(Me.txtCodigoPresupuesto.Text) & "','" & f_strSqlTexto(Me.txtCuentaPresupuesto.Text) & "','" & f_strSqlTexto(Me.txtCodigoDebitoCausacion.Text) & "','" & f_strSqlTexto(Me.txtCuentaDebitoCausacion.Text) & "','" & f_strSqlTexto(Me.txtCodigoCreditoCausacion.Text) & "','" & f_strSqlTexto(Me.txtCuentaCreditoCausacion.Text) & "','" & f_strSqlTexto(Me.txtCodigoDebitoCausacionniif.Text) & "','" & f_strSqlTexto(Me.txtCuentaDebitoCausacionniif.Text) & "','" & f_strSqlTexto(Me.txtCodigoCreditoCausacionniif.Text) & "','" & f_strSqlTexto(Me.txtCuentaCreditoCausacionniif.Text) & "','" & pg.ItemData(cboDepende, cboDepende.SelectedIndex) & "')", cn, g_Tran)
                    g_Tran.Commit()
                End If
        End Select
        Me.Close()
    End Sub

    ''' <summary>
    ''' Saves only when validation passes and the user does not answer No. DialogResult becomes OK
    ''' only when Guardar_Bonificación returns without an error.
    ''' </summary>
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        If f_blnDatosCorrectos() = True Then
            If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp) <> MsgBoxResult.No Then
                ' An error inside Guardar_Bonificación jumps straight to Salir, which skips the
                ' DialogResult assignment.
                On Error GoTo Salir
                Call Guardar_Bonificación()
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
' Salir is also reached by falling through after a successful save. Whether
' SqlS.DeshacerTransaccion runs on g_Tran therefore depends only on what pg.f_blnError returns.
Salir:
                Dim strError As String = ""
                If pg.f_blnError(strError) = True Then
                    Call SqlS.DeshacerTransaccion(g_Tran)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Disposing on close means each opening of the form starts from a new instance with fresh
    ''' controls.
    ''' </summary>
    Private Sub frmhorasextrasRegistro_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frm_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Resume Next lets the form load even if setting either button image raises an error. GoTo
        ' 0 then turns that handling off again for the rest of the method.
        On Error Resume Next
        Me.btnAceptar.Image = My.Resources.Recursos.guardar16
        Me.btnCancelar.Image = My.Resources.Recursos.cancelar16
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' When g_strNormaniif is "N", both NIIF code boxes are passed to pg.ActDes with False and
    ''' their selection buttons are disabled. cboDepende is filled here from
    ''' nom_auxilio_deduccion_depende using its nom_depende and cod_depende columns.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        'Variables g_strNormaniif
        If g_strNormaniif = "N" Then
            Call pg.ActDes(txtCodigoCreditoCausacionniif, False, Nothing, "Vacio", "Vacio")
            Call pg.ActDes(txtCodigoDebitoCausacionniif, False, Nothing, "Vacio", "Vacio")
            btnSeleccionarCodigoCreditoniif.Enabled = False
            btnSeleccionarCodigoDebitoniif.Enabled = False
        End If
        Call SqlS.LlenarObjeto("nom_auxilio_deduccion_depende", "nom_depende", "cod_depende", "", "nom_depende", cboDepende, g_strConexion, -1)
    End Sub


    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' g_strEnviar is set before ShowDialog, so it holds this caller's uppercase tag while the
    ''' modal dialog runs. After the dialog, focus moves on to the debit code box.
    ''' </summary>
    Private Sub btnSeleccionarCodigoPresupuesto_Click(sender As Object, e As EventArgs) Handles btnSeleccionarCodigoPresupuesto.Click
        g_strEnviar = UCase("Codigo Presupuesto horasextras")
        frmSelCuePresupuesto.ShowDialog()
        txtCodigoDebitoCausacion.Focus()
    End Sub

    ''' <summary>
    ''' The Leave handlers form a fixed focus chain: budget code, then debit code, then NIIF debit
    ''' code, and credit code leads to the accept button. Leaving a box for anywhere else still
    ''' lands on the next box in this chain.
    ''' </summary>
    Private Sub txtCodigoPresupuesto_Leave(sender As Object, e As EventArgs) Handles txtCodigoPresupuesto.Leave
        txtCodigoDebitoCausacion.Focus()
    End Sub

    ''' <summary>
    ''' A lookup runs on every text change, so each keystroke queries presupuesto. Only movement
    ''' accounts (rec_mov = 'S') of the current year are considered.
    ''' </summary>
    Private Sub txtCodigoPresupuesto_TextChanged(sender As Object, e As EventArgs) Handles txtCodigoPresupuesto.TextChanged
        On Error GoTo Salir
        ' An empty code returns before the query, so the name box keeps its last value.
        If txtCodigoPresupuesto.Text = "" Then Exit Sub

        Dim dtCuePresupuesto As DataTable = SqlS.f_dtDataTable("SELECT ide_presupuesto, cod_cue, nom_cue, rec_mov FROM presupuesto WHERE cod_cue = '" & f_strSqlTexto(txtCodigoPresupuesto.Text) & "' AND anno_pre ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)

        ' Exactly one match is required. Zero or several rows clear the name, which then makes
        ' f_blnDatosCorrectos reject the budget account.
        If dtCuePresupuesto.Rows.Count = 1 Then
            txtCuentaPresupuesto.Text = dtCuePresupuesto.Rows(0)("nom_cue")
        Else
            txtCuentaPresupuesto.Text = ""
        End If
        pg.dtCerrar(dtCuePresupuesto)
        Exit Sub

' Errors from the query or from reading the row end here, with the name box left as it was before
' the error.
Salir:
        Dim strError As String = ""
        pg.f_blnError(strError)
    End Sub

    ''' <summary>
    ''' m_strCodigo passes the current debit code into the selection dialog before it opens.
    ''' </summary>
    Private Sub btnSeleccionarCodigoDebito_Click(sender As Object, e As EventArgs) Handles btnSeleccionarCodigoDebito.Click
        g_strEnviar = UCase("Codigo Debito Causacion horasextras")
        frmSelCueContabilidad.m_strCodigo = txtCodigoDebitoCausacion.Text
        frmSelCueContabilidad.ShowDialog()
        txtCodigoCreditoCausacion.Focus()
    End Sub

    Private Sub btnSeleccionarCodigoCredito_Click(sender As Object, e As EventArgs) Handles btnSeleccionarCodigoCredito.Click
        g_strEnviar = UCase("Codigo Credito Causacion horasextras")
        frmSelCueContabilidad.m_strCodigo = txtCodigoCreditoCausacion.Text
        frmSelCueContabilidad.ShowDialog()
        btnAceptar.Focus()
    End Sub

    ''' <summary>
    ''' The four Leave formatters reformat through pg.f_Val. Value and salary limits use N0, with no
    ''' decimals, and the percentage uses N4. For example, 12.5 typed as a percentage is shown as
    ''' 12.5000.
    ''' </summary>
    Private Sub txtValorBonificacion_Leave(sender As Object, e As EventArgs) Handles txtValorBonificacion.Leave
        txtValorBonificacion.Text = Format(pg.f_Val(txtValorBonificacion.Text), "N0")
    End Sub

    Private Sub txtPorcentajeBonificacion_Leave(sender As Object, e As EventArgs) Handles txtPorcentajeBonificacion.Leave
        txtPorcentajeBonificacion.Text = Format(pg.f_Val(txtPorcentajeBonificacion.Text), "N4")
    End Sub

    Private Sub txtSalarioDesde_Leave(sender As Object, e As EventArgs) Handles txtSalarioDesde.Leave
        txtSalarioDesde.Text = Format(pg.f_Val(txtSalarioDesde.Text), "N0")
    End Sub

    Private Sub txtSalarioHasta_Leave(sender As Object, e As EventArgs) Handles txtSalarioHasta.Leave
        txtSalarioHasta.Text = Format(pg.f_Val(txtSalarioHasta.Text), "N0")
    End Sub

    Private Sub txtCodigoDebitoCausacion_Leave(sender As Object, e As EventArgs) Handles txtCodigoDebitoCausacion.Leave
        txtCodigoDebitoCausacionniif.Focus()
    End Sub

    ''' <summary>
    ''' Looks up the debit code among traditional (tradicional = 'S') movement accounts of the year.
    ''' One match fills the name and also the NIIF code and name from cod_cue_niif and nom_cue_niif.
    ''' </summary>
    Private Sub txtCodigoDebitoCausacion_TextChanged(sender As Object, e As EventArgs) Handles txtCodigoDebitoCausacion.TextChanged
        On Error GoTo Salir
        If txtCodigoDebitoCausacion.Text = "" Then Exit Sub

        Dim dtCueDebito As DataTable, consult1 As String
        consult1 = "SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov, cod_cue_niif, nom_cue_niif FROM contabilidad WHERE cod_cue = '" & f_strSqlTexto(txtCodigoDebitoCausacion.Text) & "' AND anno_con ='" & g_intAño & "' AND tradicional ='S' AND rec_mov = 'S'"
        dtCueDebito = SqlS.f_dtDataTable(consult1, g_strConexion)


        If dtCueDebito.Rows.Count = 1 Then
            txtCuentaDebitoCausacion.Text = dtCueDebito.Rows(0)("nom_cue")
            ' Writing the NIIF code fires txtCodigoDebitoCausacionniif_TextChanged. That handler
            ' runs a second query and may overwrite the NIIF name set on the next line.
            txtCodigoDebitoCausacionniif.Text = dtCueDebito.Rows(0)("cod_cue_niif")
            txtCuentaDebitoCausacionniif.Text = dtCueDebito.Rows(0)("nom_cue_niif")
        Else
            ' Without a single match, all three dependent boxes are cleared together, so no stale
            ' NIIF code is kept for an unmatched traditional code.
            txtCuentaDebitoCausacion.Text = ""
            txtCodigoDebitoCausacionniif.Text = ""
            txtCuentaDebitoCausacionniif.Text = ""
        End If
        pg.dtCerrar(dtCueDebito)
        Exit Sub

Salir:
        Dim strError As String = ""
        pg.f_blnError(strError)
    End Sub

    Private Sub txtCodigoCreditoCausacion_Leave(sender As Object, e As EventArgs) Handles txtCodigoCreditoCausacion.Leave
        btnAceptar.Focus()
    End Sub

    ''' <summary>
    ''' Mirrors the debit lookup for the credit account. A match writes the NIIF credit code, which
    ''' triggers its own lookup in txtCodigoCreditoCausacionniif_TextChanged.
    ''' </summary>
    Private Sub txtCodigoCreditoCausacion_TextChanged(sender As Object, e As EventArgs) Handles txtCodigoCreditoCausacion.TextChanged
        On Error GoTo Salir
        If txtCodigoCreditoCausacion.Text = "" Then Exit Sub

        Dim dtCueCredito As DataTable, consult1 As String
        consult1 = "SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov, cod_cue_niif, nom_cue_niif FROM contabilidad WHERE cod_cue = '" & f_strSqlTexto(txtCodigoCreditoCausacion.Text) & "' AND anno_con ='" & g_intAño & "' AND tradicional ='S' AND rec_mov = 'S'"
        dtCueCredito = SqlS.f_dtDataTable(consult1, g_strConexion)


        If dtCueCredito.Rows.Count = 1 Then
            txtCuentaCreditoCausacion.Text = dtCueCredito.Rows(0)("nom_cue")
            txtCodigoCreditoCausacionniif.Text = dtCueCredito.Rows(0)("cod_cue_niif")
            txtCuentaCreditoCausacionniif.Text = dtCueCredito.Rows(0)("nom_cue_niif")
        Else
            txtCuentaCreditoCausacion.Text = ""
            txtCodigoCreditoCausacionniif.Text = ""
            txtCuentaCreditoCausacionniif.Text = ""
        End If
        pg.dtCerrar(dtCueCredito)
        Exit Sub

Salir:
        Dim strError As String = ""
        pg.f_blnError(strError)
    End Sub

    ''' <summary>
    ''' An item data of "1" keeps the fixed value box in use and the percentage box out of use; any
    ''' other item, including no selection, does the reverse. Focus goes to the box that stays in
    ''' use. This matches the validation rule that only one of the two may be nonzero.
    ''' </summary>
    Private Sub cboDepende_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboDepende.SelectedIndexChanged
        If pg.ItemData(cboDepende, cboDepende.SelectedIndex) = "1" Then
            Call pg.ActDes(txtPorcentajeBonificacion, False, Nothing, "Vacio", "Vacio")
            Call pg.ActDes(txtValorBonificacion, True, Nothing, "Vacio", "Vacio")
            txtValorBonificacion.Focus()
        Else
            Call pg.ActDes(txtPorcentajeBonificacion, True, Nothing, "Vacio", "Vacio")
            Call pg.ActDes(txtValorBonificacion, False, Nothing, "Vacio", "Vacio")
            txtPorcentajeBonificacion.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Searches by cod_cue_niif instead of cod_cue and without the tradicional filter. It fills
    ''' only the NIIF name, whether the code was typed or set by the traditional lookup.
    ''' </summary>
    Private Sub txtCodigoDebitoCausacionniif_TextChanged(sender As Object, e As EventArgs) Handles txtCodigoDebitoCausacionniif.TextChanged
        On Error GoTo Salir
        If txtCodigoDebitoCausacionniif.Text = "" Then Exit Sub

        Dim dtCueDebito As DataTable = SqlS.f_dtDataTable("SELECT ide_contabilidad, cod_cue_niif, nom_cue, rec_mov, niif, nom_cue_niif FROM contabilidad WHERE cod_cue_niif = '" & f_strSqlTexto(txtCodigoDebitoCausacionniif.Text) & "' AND anno_con ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)

        ' A single match is required here as well. Several rows sharing the same NIIF code for the
        ' year clear the name.
        If dtCueDebito.Rows.Count = 1 Then
            txtCuentaDebitoCausacionniif.Text = dtCueDebito.Rows(0)("nom_cue_niif")
        Else
            txtCuentaDebitoCausacionniif.Text = ""
        End If
        pg.dtCerrar(dtCueDebito)
        Exit Sub

Salir:
        Dim strError As String = ""
        pg.f_blnError(strError)
    End Sub

    ''' <summary>
    ''' Same lookup as the NIIF debit handler, applied to the credit NIIF code and name boxes.
    ''' </summary>
    Private Sub txtCodigoCreditoCausacionniif_TextChanged(sender As Object, e As EventArgs) Handles txtCodigoCreditoCausacionniif.TextChanged
        On Error GoTo Salir
        If txtCodigoCreditoCausacionniif.Text = "" Then Exit Sub

        Dim dtCueCredito As DataTable = SqlS.f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov, cod_cue_niif, nom_cue_niif FROM contabilidad WHERE cod_cue_niif = '" & f_strSqlTexto(txtCodigoCreditoCausacionniif.Text) & "' AND anno_con ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)

        If dtCueCredito.Rows.Count = 1 Then
            txtCuentaCreditoCausacionniif.Text = dtCueCredito.Rows(0)("nom_cue_niif")
        Else
            txtCuentaCreditoCausacionniif.Text = ""
        End If
        pg.dtCerrar(dtCueCredito)
        Exit Sub

Salir:
        Dim strError As String = ""
        pg.f_blnError(strError)
    End Sub

    ''' <summary>
    ''' Before opening the dialog, rbtsi is checked and rbtno is disabled on frmSelCueContabilidad.
    ''' The current NIIF debit code is handed over in m_strCodigo, and focus then moves to the NIIF
    ''' credit code.
    ''' </summary>
    Private Sub btnSeleccionarCodigoDebitoniif_Click(sender As Object, e As EventArgs) Handles btnSeleccionarCodigoDebitoniif.Click
        g_strEnviar = UCase("Codigo Debito Causacion horasextras niif")
        frmSelCueContabilidad.rbtsi.Checked = True
        frmSelCueContabilidad.rbtno.Enabled = False
        frmSelCueContabilidad.m_strCodigo = txtCodigoDebitoCausacionniif.Text
        frmSelCueContabilidad.ShowDialog()
        txtCodigoCreditoCausacionniif.Focus()
    End Sub

    ''' <summary>
    ''' Same setup as the NIIF debit button, for the credit side. Afterwards focus moves to the
    ''' accept button.
    ''' </summary>
    Private Sub btnSeleccionarCodigoCreditoniif_Click(sender As Object, e As EventArgs) Handles btnSeleccionarCodigoCreditoniif.Click
        g_strEnviar = UCase("Codigo Credito Causacion horasextras niif")
        frmSelCueContabilidad.rbtsi.Checked = True
        frmSelCueContabilidad.rbtno.Enabled = False
        frmSelCueContabilidad.m_strCodigo = txtCodigoCreditoCausacionniif.Text
        frmSelCueContabilidad.ShowDialog()
        btnAceptar.Focus()
    End Sub
End Class
