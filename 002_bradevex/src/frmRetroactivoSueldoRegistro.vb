' Lets the user create or edit one salary retroactive record in nom_retroactivo_sueldo for the
' year in Variables.g_intAño, holding either a fixed value or a percentage, a salary range, and
' budget, debit and credit accounts. Typing an account code runs a lookup that fills in the
' account name, and validation checks those names, so a code without a match blocks saving. Accept
' validates, asks for confirmation, then Guardar_Retroactivo inserts or updates inside a
' transaction chosen by Variables.g_blnEditando. An edit targets the row currently selected in
' frmRetroactivoSueldo.dgvRetroactivo. The dependency combo, filled in the constructor, decides
' whether the value box or the percentage box is enabled.
Imports System.Windows.Forms

Public Class frmRetroactivoSueldoRegistro

#Region "METODOS PRIVADOS"

    ''' <summary>
    ''' Checks the fields in a fixed order and stops at the first failure, showing a message and
    ''' focusing the control to fix. Each Exit Function leaves the Boolean result at its default of
    ''' False, so only reaching the final Return gives True.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean

        If Me.txtNombreRetroactivo.Text = "" Then
            MsgBox("Debe ingresar el nombre de auxilio.", MsgBoxStyle.Information, Variables.g_strApp)
            Me.txtNombreRetroactivo.Focus()
            Exit Function
        End If

        ' Value and percentage are exclusive. With value 0 and percentage 0 this check rejects.
        ' With value 100000 and percentage 5 the next check rejects. Only value 100000 with
        ' percentage 0, or value 0 with percentage 5, passes both.
        If pg.f_Val(Me.txtValorRetroactivo.Text) = 0 And pg.f_Val(Me.txtPorcentajeRetroactivo.Text) = 0 Then
            MsgBox("Debe ingresar un valor o porcentaje para el auxilio.", MsgBoxStyle.Information, Variables.g_strApp)
            Me.txtValorRetroactivo.Focus()
            Exit Function
        End If

        If pg.f_Val(Me.txtValorRetroactivo.Text) > 0 And pg.f_Val(Me.txtPorcentajeRetroactivo.Text) > 0 Then
            MsgBox("Debe ingresar un valor o porcentaje para el auxilio.", MsgBoxStyle.Information, Variables.g_strApp)
            Me.txtValorRetroactivo.Focus()
            Exit Function
        End If

        ' A zero upper salary limit is rejected even when the lower limit is filled in.
        If pg.f_Val(Me.txtSalarioHasta.Text) = 0 Then
            MsgBox("Debe ingresar un valor del salario hasta del auxilio.", MsgBoxStyle.Information, Variables.g_strApp)
            Me.txtSalarioHasta.Focus()
            Exit Function
        End If

        If pg.f_Val(Me.txtSalarioDesde.Text) = 0 And pg.f_Val(Me.txtSalarioHasta.Text) = 0 Then
            MsgBox("Debe ingresar un valor del salario hasta del auxilio.", MsgBoxStyle.Information, Variables.g_strApp)
            Me.txtSalarioHasta.Focus()
            Exit Function
        End If

        ' The name boxes are tested rather than the code boxes, because the TextChanged lookups
        ' leave a name empty unless exactly one account matched the code. Focus goes to the code
        ' box, since that is where the user corrects it.
        If Me.txtCuentaPresupuesto.Text = "" Then
            MsgBox("Debe ingresar una cuenta de presupuesto para el auxilio.", MsgBoxStyle.Information, Variables.g_strApp)
            Me.txtCodigoPresupuesto.Focus()
            Exit Function
        End If

        If Me.txtCuentaDebitoCausacion.Text = "" Then
            MsgBox("Debe ingresar una cuenta contable para el auxilio.", MsgBoxStyle.Information, Variables.g_strApp)
            Me.txtCodigoDebitoCausacion.Focus()
            Exit Function
        End If

        If Me.txtCuentaCreditoCausacion.Text = "" Then
            MsgBox("Debe ingresar una cuenta contable para el auxilio.", MsgBoxStyle.Information, Variables.g_strApp)
            Me.txtCodigoCreditoCausacion.Focus()
            Exit Function
        End If


        Return True

    End Function

    ''' <summary>
    ''' Doubles every single quote, so a name such as D'Leon becomes D''Leon and stays inside the
    ''' quoted SQL literal that the callers build around it.
    ''' </summary>
    Private Function f_strTextoSql(ByVal valor As String) As String
        Return Replace(valor, "'", "''")
    End Function

    ''' <summary>
    ''' Saves the record and closes the dialog with OK. The Case False branch inserts and the Case
    ''' True branch updates, both under Variables.g_Tran on Variables.cn. Errors are not handled
    ''' here and rise to btnAceptar_Click, which rolls the transaction back.
    ''' </summary>
    Private Sub Guardar_Retroactivo()
        Const g_blnCONSULTA As Boolean = True
        Select Case Variables.g_blnEditando
            Case False


                ' New records must have a unique name within the year. The duplicate check runs
                ' before a transaction is opened, so a refusal leaves nothing to undo.
                If SqlS.f_blnEncontrado("nom_retroactivo_sueldo", "nom_retroactivo ='" & f_strTextoSql(Me.txtNombreRetroactivo.Text) & "' AND año_retroactivo ='" & Variables.g_intAño & "'", "ide_retroactivo", Variables.g_strConexion) Then
                    MsgBox("El retroactivo ya encuentra registrado.", MsgBoxStyle.Information, Variables.g_strApp)
                    Me.txtNombreRetroactivo.Focus()
                    Exit Sub
                End If

                Variables.g_Tran = Variables.cn.BeginTransaction
                ' The id comes from SqlS.f_strMaximoMas1, evaluated with the same connection and
                ' transaction while the statement text is built, before the INSERT runs. The
                ' amounts are passed through Str instead of f_strTextoSql, and the dependency code
                ' is the ItemData of the selected combo entry.
                SqlS.f_intSQL("INSERT INTO nom_retroactivo_sueldo (ide_retroactivo, nom_retroactivo, año_retroactivo, val_retroactivo, por_retroactivo, sal_desde, sal_hasta, cod_cuenta_presupuesto, nom_cuenta_presupuesto, cod_cuenta_debito_causacion, nom_cuenta_debito_causacion, cod_cuenta_credito_causacion, nom_cuenta_credito_causacion, cod_depende) VALUES ('" & _
                SqlS.f_strMaximoMas1("nom_retroactivo_sueldo", "ide_retroactivo", Variables.cn, Variables.g_Tran) & "','" & _
                f_strTextoSql(Me.txtNombreRetroactivo.Text) & "','" & _
                Variables.g_intAño & "','" & _
                Microsoft.VisualBasic.Str(Me.txtValorRetroactivo.Text) & "','" & _
                Microsoft.VisualBasic.Str(Me.txtPorcentajeRetroactivo.Text) & "','" & _
                Microsoft.VisualBasic.Str(Me.txtSalarioDesde.Text) & "','" & _
                Microsoft.VisualBasic.Str(Me.txtSalarioHasta.Text) & "','" & _
                f_strTextoSql(Me.txtCodigoPresupuesto.Text) & "','" & _
                f_strTextoSql(Me.txtCuentaPresupuesto.Text) & "','" & _
                f_strTextoSql(Me.txtCodigoDebitoCausacion.Text) & "','" & _
                f_strTextoSql(Me.txtCuentaDebitoCausacion.Text) & "','" & _
                f_strTextoSql(Me.txtCodigoCreditoCausacion.Text) & "','" & _
                f_strTextoSql(Me.txtCuentaCreditoCausacion.Text) & "','" & _
                pg.ItemData(Me.cboDepende, Me.cboDepende.SelectedIndex) & "')", _
                Variables.cn, Variables.g_Tran)
                ' Commit is reached only if the INSERT raised no error. Otherwise control jumps to
                ' the caller's handler with the transaction still open.
                Variables.g_Tran.Commit()

            ' The constant is True, so this branch handles the editing case and covers every value
            ' the Boolean can take besides False.
            Case g_blnCONSULTA
                Variables.g_Tran = Variables.cn.BeginTransaction

                ' The same columns as the insert are updated except the id and the year. The key
                ' is read from the current row of the list form's grid, so that form must still
                ' hold the selected row when the dialog saves.
                Dim L_SQL As String = "UPDATE nom_retroactivo_sueldo SET " & _
                "nom_retroactivo ='" & f_strTextoSql(Me.txtNombreRetroactivo.Text) & "', " & _
                "val_retroactivo ='" & Microsoft.VisualBasic.Str(Me.txtValorRetroactivo.Text) & "', " & _
                "por_retroactivo ='" & Microsoft.VisualBasic.Str(Me.txtPorcentajeRetroactivo.Text) & "', " & _
                "sal_desde ='" & Microsoft.VisualBasic.Str(Me.txtSalarioDesde.Text) & "', " & _
                "sal_hasta ='" & Microsoft.VisualBasic.Str(Me.txtSalarioHasta.Text) & "', " & _
                "cod_cuenta_presupuesto ='" & f_strTextoSql(Me.txtCodigoPresupuesto.Text) & "', " & _
                "nom_cuenta_presupuesto ='" & f_strTextoSql(Me.txtCuentaPresupuesto.Text) & "', " & _
                "cod_cuenta_debito_causacion ='" & f_strTextoSql(Me.txtCodigoDebitoCausacion.Text) & "', " & _
                "nom_cuenta_debito_causacion ='" & f_strTextoSql(Me.txtCuentaDebitoCausacion.Text) & "', " & _
                "cod_cuenta_credito_causacion ='" & f_strTextoSql(Me.txtCodigoCreditoCausacion.Text) & "', " & _
                "nom_cuenta_credito_causacion ='" & f_strTextoSql(Me.txtCuentaCreditoCausacion.Text) & "', " & _
                "cod_depende ='" & pg.ItemData(Me.cboDepende, Me.cboDepende.SelectedIndex) & "' " & _
                "WHERE ide_retroactivo ='" & frmRetroactivoSueldo.dgvRetroactivo.Rows(frmRetroactivoSueldo.dgvRetroactivo.CurrentRow.Index).Cells("ide_retroactivo").Value & "'"
                SqlS.f_intSQL(L_SQL, Variables.cn, Variables.g_Tran)
                Variables.g_Tran.Commit()


        End Select
        ' Reached after either branch commits. The caller can treat OK as meaning a row was
        ' written.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

#End Region

#Region "EVENTOS CONTROLES"

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click

        If f_blnDatosCorrectos() = False Then Exit Sub

        ' Saving happens only after validation passes and the user answers Yes. Either refusal
        ' simply returns with the dialog still open.
        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Variables.g_strApp) = MsgBoxResult.No Then Exit Sub

        ' The handler covers saving only. Guardar_Retroactivo sets DialogResult to OK only when
        ' it saves; a refused duplicate leaves the dialog open.
        On Error GoTo ERR_Renamed

        Call Guardar_Retroactivo()
        Exit Sub

' Rolls back Variables.g_Tran only when pg.f_blnError returns True. The dialog stays open and
' DialogResult is not set to OK.
ERR_Renamed:
        Dim msgError As String
        If pg.f_blnError(msgError) = True Then
            SqlS.DeshacerTransaccion(Variables.g_Tran)
        End If

    End Sub

    ''' <summary>
    ''' Disposes on close, so each showing of this dialog needs a fresh instance.
    ''' </summary>
    Private Sub frmRetroactivoSueldoRegistro_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Errors are ignored only while the button images are assigned, so a missing resource does
        ' not stop the form from loading. GoTo 0 then restores normal error raising.
        On Error Resume Next

        Me.btnAceptar.Image = My.Resources.Recursos.guardar16

        Me.btnCancelar.Image = My.Resources.Recursos.cancelar16

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Fills cboDepende from nom_auxilio_deduccion_depende with names as display text and
    ''' cod_depende as item data. This runs before Load, so the combo already has its items when the
    ''' form is shown.
    ''' </summary>
    Sub New()

        ' Llamada necesaria para el Diseñador Windows Forms.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        SqlS.LlenarObjeto("nom_auxilio_deduccion_depende", "nom_depende", "cod_depende", "", "nom_depende", Me.cboDepende, Variables.g_strConexion, -1)

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' g_strEnviar is set before the modal selector opens, so the tag is in place for the whole
    ''' time the selector is shown. Afterwards focus moves on to the debit code.
    ''' </summary>
    Private Sub btnSeleccionarCodigoPresupuesto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigoPresupuesto.Click
        g_strEnviar = UCase("Codigo Presupuesto Retroactivo")
        frmSelCuePresupuesto.ShowDialog()
        Me.txtCodigoDebitoCausacion.Focus()
    End Sub

    ''' <summary>
    ''' Leaving each code box forces focus to the next step: budget, then debit, then credit, then
    ''' Accept.
    ''' </summary>
    Private Sub txtCodigoPresupuesto_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoPresupuesto.Leave
        Me.txtCodigoDebitoCausacion.Focus()
    End Sub

    ''' <summary>
    ''' Fires on every keystroke. Each change runs a new query, and a partly typed code usually
    ''' matches no row, which clears the name.
    ''' </summary>
    Private Sub txtCodigoPresupuesto_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoPresupuesto.TextChanged

        On Error GoTo MostrarError

        ' An empty code clears the name found for the previous code and returns early.
        If Me.txtCodigoPresupuesto.Text = "" Then
            Me.txtCuentaPresupuesto.Text = ""
            Exit Sub
        End If

        ' Matches either the main code or the equivalent code, limited to the current year and to
        ' rows with rec_mov = 'S'.
        Dim dtCuenta As DataTable = SqlS.f_dtDataTable("SELECT ide_presupuesto, cod_cue, cod_equivalente, nom_cue, rec_mov FROM presupuesto WHERE (cod_cue = '" & f_strTextoSql(Me.txtCodigoPresupuesto.Text) & "' OR cod_equivalente = '" & f_strTextoSql(Me.txtCodigoPresupuesto.Text) & "') AND anno_pre ='" & Variables.g_intAño & "' AND rec_mov = 'S'", Variables.g_strConexion)
        ' Only a single match fills the name. Zero or several matches clear it, which in turn
        ' makes validation refuse the save.
        If dtCuenta.Rows.Count = 1 Then
            Me.txtCuentaPresupuesto.Text = dtCuenta.Rows(0).Item("nom_cue")
        Else
            Me.txtCuentaPresupuesto.Text = ""
        End If
        pg.dtCerrar(dtCuenta)

        Exit Sub

MostrarError:    'Requerida porque es un sub
        Dim msgError As String
        pg.f_blnError(msgError)

    End Sub

    ''' <summary>
    ''' Debit and credit both use the accounting selector, told apart only by the tag placed in
    ''' g_strEnviar.
    ''' </summary>
    Private Sub btnSeleccionarCodigoDebito_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigoDebito.Click
        g_strEnviar = UCase("Codigo Debito Causacion Retroactivo")
        frmSelCueContabilidad.ShowDialog()
        Me.txtCodigoCreditoCausacion.Focus()
    End Sub

    Private Sub btnSeleccionarCodigoCredito_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigoCredito.Click
        g_strEnviar = UCase("Codigo Credito Causacion Retroactivo")
        frmSelCueContabilidad.ShowDialog()
        Me.btnAceptar.Focus()
    End Sub

    ''' <summary>
    ''' Reformats the text with thousands grouping and no decimals. For example, 1234567 is shown as
    ''' 1,234,567, with separators taken from the current culture.
    ''' </summary>
    Private Sub txtValorRetroactivo_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtValorRetroactivo.Leave
        Me.txtValorRetroactivo.Text = Format(pg.f_Val(Me.txtValorRetroactivo.Text), "N0")
    End Sub

    ''' <summary>
    ''' Four decimal places, so an entry of 5 is shown as 5.0000.
    ''' </summary>
    Private Sub txtPorcentajeRetroactivo_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPorcentajeRetroactivo.Leave
        Me.txtPorcentajeRetroactivo.Text = Format(pg.f_Val(Me.txtPorcentajeRetroactivo.Text), "N4")
    End Sub

    Private Sub txtSalarioDesde_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSalarioDesde.Leave
        Me.txtSalarioDesde.Text = Format(pg.f_Val(Me.txtSalarioDesde.Text), "N0")
    End Sub

    Private Sub txtSalarioHasta_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSalarioHasta.Leave
        Me.txtSalarioHasta.Text = Format(pg.f_Val(Me.txtSalarioHasta.Text), "N0")
    End Sub

    Private Sub txtCodigoDebitoCausacion_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoDebitoCausacion.Leave
        Me.txtCodigoCreditoCausacion.Focus()
    End Sub

    Private Sub txtCodigoDebitoCausacion_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoDebitoCausacion.TextChanged

        On Error GoTo MostrarError

        If Me.txtCodigoDebitoCausacion.Text = "" Then
            Me.txtCuentaDebitoCausacion.Text = ""
            Exit Sub
        End If

        ' Same rule as the budget lookup, but against the accounting table, and only by cod_cue.
        Dim dtCuenta As DataTable = SqlS.f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov FROM contabilidad WHERE cod_cue = '" & f_strTextoSql(Me.txtCodigoDebitoCausacion.Text) & "' AND anno_con ='" & Variables.g_intAño & "' AND rec_mov = 'S'", Variables.g_strConexion)
        If dtCuenta.Rows.Count = 1 Then
            Me.txtCuentaDebitoCausacion.Text = dtCuenta.Rows(0).Item("nom_cue")
        Else
            Me.txtCuentaDebitoCausacion.Text = ""
        End If
        pg.dtCerrar(dtCuenta)

        Exit Sub

MostrarError:    'Requerida porque es un sub
        Dim msgError As String
        pg.f_blnError(msgError)

    End Sub

    Private Sub txtCodigoCreditoCausacion_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoCreditoCausacion.Leave
        Me.btnAceptar.Focus()
    End Sub

    ''' <summary>
    ''' Mirrors the debit lookup for the credit account. A name is filled only for a single match in
    ''' the current year with rec_mov = 'S'.
    ''' </summary>
    Private Sub txtCodigoCreditoCausacion_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoCreditoCausacion.TextChanged

        On Error GoTo MostrarError

        If Me.txtCodigoCreditoCausacion.Text = "" Then
            Me.txtCuentaCreditoCausacion.Text = ""
            Exit Sub
        End If

        Dim dtCuenta As DataTable = SqlS.f_dtDataTable("SELECT ide_contabilidad, cod_cue, nom_cue, rec_mov FROM contabilidad WHERE cod_cue = '" & f_strTextoSql(Me.txtCodigoCreditoCausacion.Text) & "' AND anno_con ='" & Variables.g_intAño & "' AND rec_mov = 'S'", Variables.g_strConexion)
        If dtCuenta.Rows.Count = 1 Then
            Me.txtCuentaCreditoCausacion.Text = dtCuenta.Rows(0).Item("nom_cue")
        Else
            Me.txtCuentaCreditoCausacion.Text = ""
        End If
        pg.dtCerrar(dtCuenta)

        Exit Sub

MostrarError:    'Requerida porque es un sub
        Dim msgError As String
        pg.f_blnError(msgError)

    End Sub

    ''' <summary>
    ''' Enables one amount box and disables the other, matching the validation rule that exactly one
    ''' of value or percentage is non-zero. Focus then moves to the box that was enabled.
    ''' </summary>
    Private Sub cboDepende_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDepende.SelectedIndexChanged
        Select Case pg.ItemData(Me.cboDepende, Me.cboDepende.SelectedIndex)

            ' Item data "1" enables the value box. Every other code, including whatever
            ' pg.ItemData returns when nothing is selected, falls to Case Else and enables the
            ' percentage box.
            Case "1" 'Valor

                pg.ActDes(Me.txtPorcentajeRetroactivo, False, Nothing, "Vacio", "Vacio")
                pg.ActDes(Me.txtValorRetroactivo, True, Nothing, "Vacio", "Vacio")

                Me.txtValorRetroactivo.Focus()

            Case Else

                pg.ActDes(Me.txtPorcentajeRetroactivo, True, Nothing, "Vacio", "Vacio")
                pg.ActDes(Me.txtValorRetroactivo, False, Nothing, "Vacio", "Vacio")

                Me.txtPorcentajeRetroactivo.Focus()

        End Select
    End Sub

#End Region

End Class
