' Captures one allowance record for the working year and saves it to nom_auxilio. The record holds
' a fixed value or a percentage, a salary range, a budget account, debit and credit accounts, and
' a dependency chosen in cboDepende. Typing an account code runs a lookup that fills the account
' name, and validation later requires those names. Accept validates, asks for confirmation, then
' inserts or updates inside a transaction on the shared connection cn. The global g_blnEditando
' chooses between insert and update, and g_Tran is the transaction that the error path rolls back.
Imports SySObjects.SqlStatement
Imports SySObjects.SqlFunctions

Public Class frmAuxilioRegistro

    ''' <summary>
    ''' Set only after the insert or update commits; the Accept handler reads it to decide whether
    ''' to set DialogResult.OK.
    ''' </summary>
    Private m_blnGuardado As Boolean = False

    ''' <summary>
    ''' Doubles each single quote so the text can sit inside a quoted SQL literal, e.g. O'Neil
    ''' becomes O''Neil.
    ''' </summary>
    Private Function f_strComillas(ByVal strTexto As String) As String
        Return Replace(strTexto, "'", "''")
    End Function

    ''' <summary>
    ''' Checks run in order and stop at the first failure, which shows a message and focuses a
    ''' field. Every failing branch falls through without a Return, so the Boolean default False
    ''' comes back.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean

        If Trim(txtNombreAuxilio.Text) = "" Then
            MsgBox("Debe ingresar el nombre de auxilio.", MsgBoxStyle.Information, g_strApp)
            txtNombreAuxilio.Focus()
        ElseIf pg.f_Val(txtValorAuxilio.Text) = 0 And pg.f_Val(txtPorcentajeAuxilio.Text) = 0 Then
            MsgBox("Debe ingresar un valor o porcentaje para el auxilio.", MsgBoxStyle.Information, g_strApp)
            txtValorAuxilio.Focus()
        ElseIf pg.f_Val(txtValorAuxilio.Text) > 0 And pg.f_Val(txtPorcentajeAuxilio.Text) > 0 Then
            MsgBox("Debe ingresar un valor o porcentaje para el auxilio.", MsgBoxStyle.Information, g_strApp)
            txtValorAuxilio.Focus()
        ElseIf pg.f_Val(txtSalarioHasta.Text) = 0 Then
            MsgBox("Debe ingresar un valor del salario hasta del auxilio.", MsgBoxStyle.Information, g_strApp)
            txtSalarioHasta.Focus()
        ElseIf pg.f_Val(txtSalarioDesde.Text) = 0 And pg.f_Val(txtSalarioHasta.Text) = 0 Then
            MsgBox("Debe ingresar un valor del salario hasta del auxilio.", MsgBoxStyle.Information, g_strApp)
            txtSalarioHasta.Focus()
        ElseIf txtCuentaPresupuesto.Text = "" Then
            MsgBox("Debe ingresar una cuenta de presupuesto para el auxilio.", MsgBoxStyle.Information, g_strApp)
            txtCodigoPresupuesto.Focus()
        ElseIf txtCuentaDebitoCausacion.Text = "" Then
            MsgBox("Debe ingresar una cuenta contable para el auxilio.", MsgBoxStyle.Information, g_strApp)
            txtCodigoDebitoCausacion.Focus()
        ElseIf txtCuentaCreditoCausacion.Text = "" Then
            MsgBox("Debe ingresar una cuenta contable para el auxilio.", MsgBoxStyle.Information, g_strApp)
            txtCodigoCreditoCausacion.Focus()
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Errors are not caught here; they propagate to the On Error handler in btnAceptar_Click,
    ''' which skips setting m_blnGuardado and closing.
    ''' </summary>
    Private Sub Guardar_Auxilio()
        Dim blnMensaje As Boolean = True

        Select Case g_blnEditando
            Case False
                ' The duplicate check is by name within the working year and runs only for new
                ' records.
                If SqlS.f_blnEncontrado("nom_auxilio", "nom_auxilio ='" & f_strComillas(txtNombreAuxilio.Text) & "' AND año_auxilio ='" & g_intAño & "'", "ide_auxilio", g_strConexion) Then
                    MsgBox("El auxilio ya encuentra registrado.", MsgBoxStyle.Information, g_strApp)
                    txtNombreAuxilio.Focus()
                    Exit Sub
                End If

                ' The transaction is opened before the new id is computed, so the id read and the
                ' insert share g_Tran.
                g_Tran = cn.BeginTransaction
                ' ide_auxilio comes from SqlS.f_strMaximoMas1 on nom_auxilio.ide_auxilio, and
                ' cod_depende is the ItemData of the selected combo entry.
                SqlS.f_intSQL("INSERT INTO nom_auxilio (ide_auxilio, nom_auxilio, año_auxilio, val_auxilio, por_auxilio, sal_desde, sal_hasta, cod_cuenta_presupuesto, nom_cuenta_presupuesto, cod_cuenta_debito_causacion, nom_cuenta_debito_causacion, cod_cuenta_credito_causacion, nom_cuenta_credito_causacion, cod_depende) VALUES (" & "'" & SqlS.f_strMaximoMas1("nom_auxilio", "ide_auxilio", cn, g_Tran) & "','" & f_strComillas(txtNombreAuxilio.Text) & "','" & g_intAño & "','" & Str(txtValorAuxilio.Text) & "','" & Str(txtPorcentajeAuxilio.Text) & "','" & Str(txtSalarioDesde.Text) & "','" & Str(txtSalarioHasta.Text) & "','" & f_strComillas(txtCodigoPresupuesto.Text) & "','" & f_strComillas(txtCuentaPresupuesto.Text) & "','" & f_strComillas(txtCodigoDebitoCausacion.Text) & "','" & f_strComillas(txtCuentaDebitoCausacion.Text) & "','" & f_strComillas(txtCodigoCreditoCausacion.Text) & "','" & f_strComillas(txtCuentaCreditoCausacion.Text) & "','" & pg.ItemData(cboDepende, cboDepende.SelectedIndex) & "')", cn, g_Tran)
                g_Tran.Commit()

            Case True

                g_Tran = cn.BeginTransaction
                ' The row is located by the ide_auxilio of the current row in frmAuxilio's grid,
                ' so that form must have a current row while editing; año_auxilio is not changed.
                SqlS.f_intSQL("UPDATE nom_auxilio SET nom_auxilio ='" & f_strComillas(txtNombreAuxilio.Text) & "', " & "val_auxilio ='" & Str(txtValorAuxilio.Text) & "', " & "por_auxilio ='" & Str(txtPorcentajeAuxilio.Text) & "', " & "sal_desde ='" & Str(txtSalarioDesde.Text) & "', " & "sal_hasta ='" & Str(txtSalarioHasta.Text) & "', " & "cod_cuenta_presupuesto ='" & f_strComillas(txtCodigoPresupuesto.Text) & "', " & "nom_cuenta_presupuesto ='" & f_strComillas(txtCuentaPresupuesto.Text) & "', " & "cod_cuenta_debito_causacion ='" & f_strComillas(txtCodigoDebitoCausacion.Text) & "', " & "nom_cuenta_debito_causacion ='" & f_strComillas(txtCuentaDebitoCausacion.Text) & "', " & "cod_cuenta_credito_causacion ='" & f_strComillas(txtCodigoCreditoCausacion.Text) & "', " & "nom_cuenta_credito_causacion ='" & f_strComillas(txtCuentaCreditoCausacion.Text) & "', " & "cod_depende ='" & pg.ItemData(cboDepende, cboDepende.SelectedIndex) & "' " & "WHERE ide_auxilio ='" & frmAuxilio.dgvAuxilio.Rows(frmAuxilio.dgvAuxilio.CurrentRow.Index).Cells("ide_auxilio").Value & "'", cn, g_Tran)
                g_Tran.Commit()
        End Select

        m_blnGuardado = True
        Me.Close()

    End Sub

    ''' <summary>
    ''' Flow: validate, confirm with Yes/No, then save; answering No or failing validation leaves
    ''' the form open with no database work.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click

        If Not f_blnDatosCorrectos() Then Exit Sub
        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp) = MsgBoxResult.No Then Exit Sub

        On Error GoTo MyError
        Guardar_Auxilio()
        If m_blnGuardado Then Me.DialogResult = Windows.Forms.DialogResult.OK
' The label is reached after a successful save as well as after an error.
MyError:

        ' Because of that, pg.f_blnError("") runs on both paths, and g_Tran is rolled back only
        ' when it returns True.
        If pg.f_blnError("") Then
            SqlS.DeshacerTransaccion(g_Tran)
        End If

    End Sub

    Private Sub frmAuxilioRegistro_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Disposing on close means the instance cannot be shown again once closed.
        Me.Dispose()

    End Sub

    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' A missing image resource must not stop the form from loading; On Error GoTo 0 then
        ' restores normal error raising.
        On Error Resume Next
        Me.btnAceptar.Image = My.Resources.Recursos.guardar16
        Me.btnCancelar.Image = My.Resources.Recursos.cancelar16
        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' The combo is filled after InitializeComponent because the control must exist first; loading
    ''' it also populates the list before the form is shown.
    ''' </summary>
    Public Sub New()

        InitializeComponent()
        'cboDepende
        Call SqlS.LlenarObjeto("nom_auxilio_deduccion_depende", "nom_depende", "cod_depende", "", "nom_depende", cboDepende, g_strConexion, -1)

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub btnSeleccionarCodigoPresupuesto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigoPresupuesto.Click

        ' g_strEnviar is set before the modal selection dialog opens. Focus then moves on to the
        ' debit code, following the field order.
        g_strEnviar = UCase("Codigo Presupuesto Auxilio")
        frmSelCuePresupuesto.ShowDialog()
        txtCodigoDebitoCausacion.Focus()

    End Sub

    Private Sub txtCodigoPresupuesto_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoPresupuesto.Leave
        ' Focus jumps forward only when the box is left with no mouse button and no modifier key
        ' held. Clicking elsewhere or Shift+Tab keeps the user's own choice.
        If Control.MouseButtons = MouseButtons.None AndAlso Control.ModifierKeys = Keys.None Then txtCodigoDebitoCausacion.Focus()
    End Sub

    ''' <summary>
    ''' An empty code exits early, so clearing the code keeps whatever account name was shown
    ''' before.
    ''' </summary>
    Private Sub txtCodigoPresupuesto_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoPresupuesto.TextChanged

        On Error GoTo MyError

        If txtCodigoPresupuesto.Text = "" Then Exit Sub

        Dim dt As DataTable
        ' A match on either cod_cue or cod_equivalente counts, limited to the working year and to
        ' rows whose rec_mov is 'S'.
        dt = SqlS.f_dtDataTable("SELECT ide_presupuesto, cod_cue, cod_equivalente, nom_cue, rec_mov FROM presupuesto" & " WHERE (cod_cue = '" & f_strComillas(txtCodigoPresupuesto.Text) & "' OR cod_equivalente = '" & f_strComillas(txtCodigoPresupuesto.Text) & "') AND anno_pre ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)

        ' Only a single match fills the name; zero or several matches blank it, which later fails
        ' validation.
        If dt.Rows.Count = 1 Then
            txtCuentaPresupuesto.Text = dt.Rows(0).Item("nom_cue")
        Else
            txtCuentaPresupuesto.Text = ""
        End If

        pg.dtCerrar(dt)

        Exit Sub
' Lookup errors are reported, and the name box keeps its previous text.
MyError:

        pg.f_blnError("")

    End Sub

    Private Sub btnSeleccionarCodigoDebito_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigoDebito.Click

        g_strEnviar = UCase("Codigo Debito Causacion Auxilio")
        frmSelCueContabilidad.ShowDialog()
        txtCodigoCreditoCausacion.Focus()

    End Sub

    ''' <summary>
    ''' Credit is the last account field, so focus goes to Accept after the dialog closes.
    ''' </summary>
    Private Sub btnSeleccionarCodigoCredito_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigoCredito.Click

        g_strEnviar = UCase("Codigo Credito Causacion Auxilio")
        frmSelCueContabilidad.ShowDialog()
        btnAceptar.Focus()

    End Sub

    Private Sub txtValorAuxilio_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValorAuxilio.Leave
        ' Rewritten with Format "N0" as a whole number with group separators, e.g. 1500000 shows
        ' as 1,500,000 under a comma-grouping culture.
        txtValorAuxilio.Text = Format(pg.f_Val(txtValorAuxilio.Text), "N0")
    End Sub

    Private Sub txtPorcentajeAuxilio_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPorcentajeAuxilio.Leave
        ' "N4" keeps four decimals, e.g. 2.5 shows as 2.5000.
        txtPorcentajeAuxilio.Text = Format(pg.f_Val(txtPorcentajeAuxilio.Text), "N4")
    End Sub

    Private Sub txtSalarioDesde_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSalarioDesde.Leave
        txtSalarioDesde.Text = Format(pg.f_Val(txtSalarioDesde.Text), "N0")
    End Sub

    Private Sub txtSalarioHasta_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSalarioHasta.Leave
        txtSalarioHasta.Text = Format(pg.f_Val(txtSalarioHasta.Text), "N0")
    End Sub

    Private Sub txtCodigoDebitoCausacion_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoDebitoCausacion.Leave
        If Control.MouseButtons = MouseButtons.None AndAlso Control.ModifierKeys = Keys.None Then txtCodigoCreditoCausacion.Focus()
    End Sub

    ''' <summary>
    ''' Same lookup pattern as the budget code, but against contabilidad and matched on cod_cue
    ''' only.
    ''' </summary>
    Private Sub txtCodigoDebitoCausacion_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoDebitoCausacion.TextChanged

        On Error GoTo MyError

        If txtCodigoDebitoCausacion.Text = "" Then Exit Sub

        Dim dt As DataTable
        dt = SqlS.f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov FROM contabilidad" & " WHERE cod_cue = '" & f_strComillas(txtCodigoDebitoCausacion.Text) & "' AND anno_con ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)

        If dt.Rows.Count = 1 Then
            txtCuentaDebitoCausacion.Text = dt.Rows(0).Item("nom_cue")
        Else
            txtCuentaDebitoCausacion.Text = ""
        End If

        pg.dtCerrar(dt)

        Exit Sub
MyError:

        pg.f_blnError("")

    End Sub

    Private Sub txtCodigoCreditoCausacion_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoCreditoCausacion.Leave
        If Control.MouseButtons = MouseButtons.None AndAlso Control.ModifierKeys = Keys.None Then btnAceptar.Focus()
    End Sub

    Private Sub txtCodigoCreditoCausacion_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoCreditoCausacion.TextChanged

        On Error GoTo MyError

        If txtCodigoCreditoCausacion.Text = "" Then Exit Sub

        Dim dt As DataTable
        dt = SqlS.f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov FROM contabilidad" & " WHERE cod_cue = '" & f_strComillas(txtCodigoCreditoCausacion.Text) & "' AND anno_con ='" & g_intAño & "' AND rec_mov = 'S'", g_strConexion)

        If dt.Rows.Count = 1 Then
            txtCuentaCreditoCausacion.Text = dt.Rows(0).Item("nom_cue")
        Else
            txtCuentaCreditoCausacion.Text = ""
        End If

        pg.dtCerrar(dt)

        Exit Sub
MyError:

        pg.f_blnError("")

    End Sub

    Private Sub cboDepende_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDepende.SelectedIndexChanged

        ' ItemData "1" enables the value box and disables the percentage box; any other entry does
        ' the opposite. This steers the user toward the one-of-the-two rule in
        ' f_blnDatosCorrectos.
        If pg.ItemData(cboDepende, cboDepende.SelectedIndex) = "1" Then
            pg.ActDes(txtPorcentajeAuxilio, False, Nothing, "Vacio", "Vacio")
            pg.ActDes(txtValorAuxilio, True, Nothing, "Vacio", "Vacio")
            txtValorAuxilio.Focus()
        Else
            pg.ActDes(txtPorcentajeAuxilio, True, Nothing, "Vacio", "Vacio")
            pg.ActDes(txtValorAuxilio, False, Nothing, "Vacio", "Vacio")
            txtPorcentajeAuxilio.Focus()
        End If

    End Sub

End Class
