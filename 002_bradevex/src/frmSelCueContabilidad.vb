''' <summary>
''' Lets the user search the contabilidad accounts and hand the chosen account's code and name back
''' to one of many registration forms. The search button checks the text box that belongs to the
''' checked radio button, then Buscar_Cuenta builds a SELECT and binds the result to dgvCuenta. The
''' select button reads g_strEnviar, which this form never assigns, and picks one Enviar_ routine
''' from it. Each of those routines takes the grid's current row and accepts it only when its
''' rec_movimiento cell is "S". It then writes cod_cuenta and nom_cuenta into a pair of text boxes
''' on the target form and closes this form. Whenever FormClosed fires, the form is disposed, so a
''' closed instance is not reused.
''' </summary>
Public Class frmSelCueContabilidad

    ''' <summary>
    ''' Only the box that matches the checked radio button is checked before searching: an empty
    ''' txtCuenta stops a name search and an empty txtCodigo stops a code search. The test is for an
    ''' exactly empty string, so a box holding only spaces passes, and the spaces end up inside the
    ''' LIKE pattern.
    ''' </summary>
    Friend Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click

        ' From here on, any runtime error jumps to Err_Renamed. That includes errors raised inside
        ' Buscar_Cuenta while querying or binding, because Buscar_Cuenta has no handler of its own
        ' and passes them up to this sub.
        On Error GoTo Err_Renamed
        If rbtCuenta.Checked = True Then
            If txtCuenta.Text = "" Then
                MsgBox("Debe ingresar el nombre completo o parcial para realizar la búsqueda.", MsgBoxStyle.Information, g_strApp)

                ' Focus goes back to the empty box so the user can type straight away, and Exit
                ' Sub skips the query.
                txtCuenta.Focus()
                Exit Sub
            Else
            End If
        Else
            ' This branch runs only when rbtCuenta is not checked. If neither radio button is
            ' checked, no box is checked at all and Buscar_Cuenta runs with no WHERE clause.
            If rbtCodigoCuenta.Checked = True Then
                If txtCodigo.Text = "" Then
                    MsgBox("Debe ingresar el código completo parcial para realizar la búsqueda.", MsgBoxStyle.Information, g_strApp)

                    txtCodigo.Focus()
                    Exit Sub
                Else
                End If
            Else
            End If
        End If
        Buscar_Cuenta()

        ' Exit Sub keeps the normal path from falling through into the error handler below.
        Exit Sub
Err_Renamed:

        Dim strDescripcionError As String
        strDescripcionError = ""
        ' The If body is empty, so whatever pg.f_blnError returns, the sub simply ends after the
        ' call.
        If pg.f_blnError(strDescripcionError) Then

        End If

    End Sub

    ''' <summary>
    ''' Builds the query text by concatenation and rebinds dgvCuenta to the new result, replacing
    ''' whatever the previous search showed.
    ''' </summary>
    Private Sub Buscar_Cuenta()

        Dim strSQL As String
        ' The trailing space matters, because the WHERE text is appended directly to this string.
        strSQL = "SELECT * FROM contabilidad "


        ' The code branch is tested first, so if both radio buttons read Checked, the ElseIf makes
        ' the code search win. When neither is checked, the bare SELECT is used unchanged.
        If rbtCodigoCuenta.Checked = True Then

            ' A code search is a prefix match: typing 11 gives cod_cue LIKE '11%', which matches
            ' 1105 or 110505 but not 2110. Single quotes are doubled first, so O'Neil becomes
            ' O''Neil inside the literal. g_intAño is also quoted, so a value of 2024 yields
            ' anno_con ='2024'. The rec_mov ='S' and BETWEEN conditions are the same in both
            ' search modes.
            strSQL = strSQL & _
                          "WHERE cod_cue LIKE '" & _
                          Replace(txtCodigo.Text, "'", "''") & "%' AND anno_con ='" & g_intAño & "' AND rec_mov ='S' AND cod_cue BETWEEN '1' AND '999999999999'"

        ElseIf rbtCuenta.Checked = True Then
            ' A name search matches anywhere in nom_cue: typing caja gives nom_cue LIKE '%caja%',
            ' so names that start with, end with or contain that text all qualify, under the
            ' database's own case rules. Quote doubling and the year and rec_mov filters work
            ' exactly as in the code branch.
            strSQL = strSQL & _
                         "WHERE nom_cue LIKE '%" & _
                         Replace(txtCuenta.Text, "'", "''") & "%' AND anno_con ='" & g_intAño & "' AND rec_mov ='S' AND cod_cue BETWEEN '1' AND '999999999999'"
        End If
        ' ORDER BY is appended after any WHERE text, so results always come sorted by cod_cue.
        ' With no radio button checked, this is the whole contabilidad table in code order.
        ' Because AutoGenerateColumns was turned off in New, the grid shows only its predefined
        ' columns, not every field SELECT * returns.
        dgvCuenta.DataSource = f_dsDataSet(strSQL & " ORDER BY cod_cue", "t", cn, Nothing)
        ' DataMember picks the member named "t", the same name handed to f_dsDataSet on the line
        ' above, so the two strings are kept equal.
        dgvCuenta.DataMember = "t"

    End Sub

    ''' <summary>
    ''' All the fixed-target Enviar_ routines below share this pattern. Each takes the grid's
    ''' current row and refuses it unless its rec_movimiento cell is "S". Otherwise it copies
    ''' cod_cuenta and nom_cuenta into a pair of boxes on the target form, here frmAuxilioRegistro's
    ''' debit-causation boxes, and closes this form. Cells are looked up by grid column name, not by
    ''' the SQL names cod_cue and nom_cue.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Debito_Causacion_Auxilio()
        Dim obCelda As DataGridViewRow
        ' CurrentRow is Nothing when the grid has no current row. The resulting exception is not
        ' handled here, so it travels up to btnSeleccionar_Click.
        obCelda = dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)

        ' Value() is compared late-bound with the string "S". Only that value lets the account
        ' through; any other value shows the message instead.
        If obCelda.Cells("rec_movimiento").Value() = "S" Then
            frmAuxilioRegistro.txtCodigoDebitoCausacion.Text = obCelda.Cells("cod_cuenta").Value
            frmAuxilioRegistro.txtCuentaDebitoCausacion.Text = obCelda.Cells("nom_cuenta").Value
            ' Close does not end the method, so execution continues to the obCelda = Nothing line
            ' below.
            Me.Close()

        Else
            ' On this rejected path the grid and this form stay open, so the user can pick another
            ' row. Exit Sub skips the line that only drops the local row reference.
            MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
            Exit Sub

        End If
        obCelda = Nothing
    End Sub

    ''' <summary>
    ''' Same steps as the debit routine, but fills frmAuxilioRegistro's credit-causation boxes.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Credito_Causacion_Auxilio()
        Dim obCelda As DataGridViewRow
        obCelda = dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)

        If obCelda.Cells("rec_movimiento").Value() = "S" Then
            frmAuxilioRegistro.txtCodigoCreditoCausacion.Text = obCelda.Cells("cod_cuenta").Value
            frmAuxilioRegistro.txtCuentaCreditoCausacion.Text = obCelda.Cells("nom_cuenta").Value
            Me.Close()

        Else
            MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
            Exit Sub

        End If
        obCelda = Nothing
    End Sub

    ''' <summary>
    ''' Fills the single accounting-code pair on frmDeduccionRegistro; there is no debit and credit
    ''' split for this target.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Contable_Deduccion()
        Dim obCelda As DataGridViewRow
        obCelda = dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)

        If obCelda.Cells("rec_movimiento").Value() = "S" Then
            frmDeduccionRegistro.txtCodigoContable.Text = obCelda.Cells("cod_cuenta").Value
            frmDeduccionRegistro.txtCuentaContable.Text = obCelda.Cells("nom_cuenta").Value
            Me.Close()

        Else
            MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
            Exit Sub

        End If
        obCelda = Nothing
    End Sub

    ''' <summary>
    ''' Like the deduction routine, but for txtCodigoContable and txtCuentaContable on
    ''' frmDescuentoRegistro.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Contable_Descuento()
        Dim obCelda As DataGridViewRow
        obCelda = dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)

        If obCelda.Cells("rec_movimiento").Value() = "S" Then
            frmDescuentoRegistro.txtCodigoContable.Text = obCelda.Cells("cod_cuenta").Value
            frmDescuentoRegistro.txtCuentaContable.Text = obCelda.Cells("nom_cuenta").Value
            Me.Close()

        Else
            MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
            Exit Sub

        End If
        obCelda = Nothing
    End Sub

    ''' <summary>
    ''' Debit-causation pair on frmSalarioTerceroRegistro. That form takes three different accounts
    ''' from this picker, and the routine g_strEnviar selects decides which pair is filled.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Debito_Causacion_Salario()
        Dim obCelda As DataGridViewRow
        obCelda = dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)

        If obCelda.Cells("rec_movimiento").Value() = "S" Then
            frmSalarioTerceroRegistro.txtCodigoDebitoCausacion.Text = obCelda.Cells("cod_cuenta").Value
            frmSalarioTerceroRegistro.txtCuentaDebitoCausacion.Text = obCelda.Cells("nom_cuenta").Value
            Me.Close()

        Else
            MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
            Exit Sub

        End If
        obCelda = Nothing
    End Sub

    ''' <summary>
    ''' Credit-causation pair on frmSalarioTerceroRegistro.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Credito_Causacion_Salario()
        Dim obCelda As DataGridViewRow
        obCelda = dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)

        If obCelda.Cells("rec_movimiento").Value() = "S" Then
            frmSalarioTerceroRegistro.txtCodigoCreditoCausacion.Text = obCelda.Cells("cod_cuenta").Value
            frmSalarioTerceroRegistro.txtCuentaCreditoCausacion.Text = obCelda.Cells("nom_cuenta").Value
            Me.Close()

        Else
            MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
            Exit Sub

        End If
        obCelda = Nothing
    End Sub

    ''' <summary>
    ''' Bank pair txtCodigoBanco and txtCuentaBanco on frmSalarioTerceroRegistro, reached through
    ''' the "Codigo Banco Salario" key.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Banco_Salario()
        Dim obCelda As DataGridViewRow
        obCelda = dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)

        If obCelda.Cells("rec_movimiento").Value() = "S" Then
            frmSalarioTerceroRegistro.txtCodigoBanco.Text = obCelda.Cells("cod_cuenta").Value
            frmSalarioTerceroRegistro.txtCuentaBanco.Text = obCelda.Cells("nom_cuenta").Value
            Me.Close()

        Else
            MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
            Exit Sub

        End If
        obCelda = Nothing
    End Sub

    ''' <summary>
    ''' General form of the routines around it: the caller passes the two target boxes, so the
    ''' overtime debit and credit cases share one body. The parameter names shadow this form's own
    ''' txtCodigo and txtCuenta search boxes. Inside this method, those names therefore refer to the
    ''' passed-in controls, never to the search fields.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_horasextras(ByVal txtCodigo As TextBox, ByVal txtCuenta As TextBox)
        Dim obCelda As DataGridViewRow
        obCelda = dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)

        If obCelda.Cells("rec_movimiento").Value() = "S" Then
            txtCodigo.Text = obCelda.Cells("cod_cuenta").Value
            txtCuenta.Text = obCelda.Cells("nom_cuenta").Value
            ' Unlike the fixed-target routines, there is no Exit Sub or trailing reference reset
            ' here, but the visible behavior is the same.
            Me.Close()
        Else
            MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
        End If
    End Sub

    ''' <summary>
    ''' Debit-causation pair on frmBonificacionRegistro.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Debito_Causacion_Bonificicacion()
        Dim obCelda As DataGridViewRow
        obCelda = dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)

        If obCelda.Cells("rec_movimiento").Value() = "S" Then
            frmBonificacionRegistro.txtCodigoDebitoCausacion.Text = obCelda.Cells("cod_cuenta").Value
            frmBonificacionRegistro.txtCuentaDebitoCausacion.Text = obCelda.Cells("nom_cuenta").Value
            Me.Close()

        Else
            MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
            Exit Sub

        End If
        obCelda = Nothing
    End Sub

    ''' <summary>
    ''' Credit-causation pair on frmBonificacionRegistro.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Credito_Causacion_Bonificicacion()
        Dim obCelda As DataGridViewRow
        obCelda = dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)

        If obCelda.Cells("rec_movimiento").Value() = "S" Then
            frmBonificacionRegistro.txtCodigoCreditoCausacion.Text = obCelda.Cells("cod_cuenta").Value
            frmBonificacionRegistro.txtCuentaCreditoCausacion.Text = obCelda.Cells("nom_cuenta").Value
            Me.Close()

        Else
            MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
            Exit Sub

        End If
        obCelda = Nothing
    End Sub

    ''' <summary>
    ''' Debit-causation pair on frmAportePatronalSaludRegistro. This form, and the pension and
    ''' Riegos forms below, each receive debit, credit and bank-payment accounts through three
    ''' separate routines.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Debito_Causacion_Aporte_Patronal_Salud()
        Dim obCelda As DataGridViewRow
        obCelda = dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)

        If obCelda.Cells("rec_movimiento").Value() = "S" Then
            frmAportePatronalSaludRegistro.txtCodigoDebitoCausacion.Text = obCelda.Cells("cod_cuenta").Value
            frmAportePatronalSaludRegistro.txtCuentaDebitoCausacion.Text = obCelda.Cells("nom_cuenta").Value
            Me.Close()

        Else
            MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
            Exit Sub

        End If
        obCelda = Nothing
    End Sub

    ''' <summary>
    ''' Credit-causation pair on frmAportePatronalSaludRegistro.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Credito_Causacion_Aporte_Patronal_Salud()
        Dim obCelda As DataGridViewRow
        obCelda = dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)

        If obCelda.Cells("rec_movimiento").Value() = "S" Then
            frmAportePatronalSaludRegistro.txtCodigoCreditoCausacion.Text = obCelda.Cells("cod_cuenta").Value
            frmAportePatronalSaludRegistro.txtCuentaCreditoCausacion.Text = obCelda.Cells("nom_cuenta").Value
            Me.Close()

        Else
            MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
            Exit Sub

        End If
        obCelda = Nothing
    End Sub

    ''' <summary>
    ''' Bank-payment pair txtCodigoBancoPago and txtCuentaBancoPago on
    ''' frmAportePatronalSaludRegistro.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Banco_Pago_Aporte_Patronal_Salud()
        Dim obCelda As DataGridViewRow
        obCelda = dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)

        If obCelda.Cells("rec_movimiento").Value() = "S" Then
            frmAportePatronalSaludRegistro.txtCodigoBancoPago.Text = obCelda.Cells("cod_cuenta").Value
            frmAportePatronalSaludRegistro.txtCuentaBancoPago.Text = obCelda.Cells("nom_cuenta").Value
            Me.Close()

        Else
            MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
            Exit Sub

        End If
        obCelda = Nothing
    End Sub

    ''' <summary>
    ''' Debit-causation pair on frmAportePatronalPensionRegistro.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Debito_Causacion_Aporte_Patronal_Pension()
        Dim obCelda As DataGridViewRow
        obCelda = dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)

        If obCelda.Cells("rec_movimiento").Value() = "S" Then
            frmAportePatronalPensionRegistro.txtCodigoDebitoCausacion.Text = obCelda.Cells("cod_cuenta").Value
            frmAportePatronalPensionRegistro.txtCuentaDebitoCausacion.Text = obCelda.Cells("nom_cuenta").Value
            Me.Close()

        Else
            MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
            Exit Sub

        End If
        obCelda = Nothing
    End Sub

    ''' <summary>
    ''' Credit-causation pair on frmAportePatronalPensionRegistro.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Credito_Causacion_Aporte_Patronal_Pension()
        Dim obCelda As DataGridViewRow
        obCelda = dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)

        If obCelda.Cells("rec_movimiento").Value() = "S" Then
            frmAportePatronalPensionRegistro.txtCodigoCreditoCausacion.Text = obCelda.Cells("cod_cuenta").Value
            frmAportePatronalPensionRegistro.txtCuentaCreditoCausacion.Text = obCelda.Cells("nom_cuenta").Value
            Me.Close()

        Else
            MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
            Exit Sub

        End If
        obCelda = Nothing
    End Sub

    ''' <summary>
    ''' Bank-payment pair on frmAportePatronalPensionRegistro.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Banco_Pago_Aporte_Patronal_Pension()
        Dim obCelda As DataGridViewRow
        obCelda = dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)

        If obCelda.Cells("rec_movimiento").Value() = "S" Then
            frmAportePatronalPensionRegistro.txtCodigoBancoPago.Text = obCelda.Cells("cod_cuenta").Value
            frmAportePatronalPensionRegistro.txtCuentaBancoPago.Text = obCelda.Cells("nom_cuenta").Value
            Me.Close()

        Else
            MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
            Exit Sub

        End If
        obCelda = Nothing
    End Sub

    ''' <summary>
    ''' Debit-causation pair on frmAportePatronalRiegosRegistro, reached through the Riesgos debit
    ''' key.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Debito_Causacion_Aporte_Patronal_Riesgos()
        Dim obCelda As DataGridViewRow
        obCelda = dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)

        If obCelda.Cells("rec_movimiento").Value() = "S" Then
            frmAportePatronalRiegosRegistro.txtCodigoDebitoCausacion.Text = obCelda.Cells("cod_cuenta").Value
            frmAportePatronalRiegosRegistro.txtCuentaDebitoCausacion.Text = obCelda.Cells("nom_cuenta").Value
            Me.Close()

        Else
            MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
            Exit Sub

        End If
        obCelda = Nothing
    End Sub

    ''' <summary>
    ''' Credit-causation pair on frmAportePatronalRiegosRegistro.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Credito_Causacion_Aporte_Patronal_Riesgos()
        Dim obCelda As DataGridViewRow
        obCelda = dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)

        If obCelda.Cells("rec_movimiento").Value() = "S" Then
            frmAportePatronalRiegosRegistro.txtCodigoCreditoCausacion.Text = obCelda.Cells("cod_cuenta").Value
            frmAportePatronalRiegosRegistro.txtCuentaCreditoCausacion.Text = obCelda.Cells("nom_cuenta").Value
            Me.Close()

        Else
            MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
            Exit Sub

        End If
        obCelda = Nothing
    End Sub

    ''' <summary>
    ''' Bank-payment pair on frmAportePatronalRiegosRegistro.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Banco_Pago_Aporte_Patronal_Riesgos()
        Dim obCelda As DataGridViewRow
        obCelda = dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)

        If obCelda.Cells("rec_movimiento").Value() = "S" Then
            frmAportePatronalRiegosRegistro.txtCodigoBancoPago.Text = obCelda.Cells("cod_cuenta").Value
            frmAportePatronalRiegosRegistro.txtCuentaBancoPago.Text = obCelda.Cells("nom_cuenta").Value
            Me.Close()

        Else
            MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
            Exit Sub

        End If
        obCelda = Nothing
    End Sub

    ''' <summary>
    ''' Debit-causation pair on frmAporteParafiscalRegistro.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Debito_Causacion_Aporte_Parafiscal()
        Dim obCelda As DataGridViewRow
        obCelda = dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)

        If obCelda.Cells("rec_movimiento").Value() = "S" Then
            frmAporteParafiscalRegistro.txtCodigoDebitoCausacion.Text = obCelda.Cells("cod_cuenta").Value
            frmAporteParafiscalRegistro.txtCuentaDebitoCausacion.Text = obCelda.Cells("nom_cuenta").Value
            Me.Close()

        Else
            MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
            Exit Sub

        End If
        obCelda = Nothing
    End Sub

    ''' <summary>
    ''' Credit-causation pair on frmAporteParafiscalRegistro.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Credito_Causacion_Aporte_Parafiscal()
        Dim obCelda As DataGridViewRow
        obCelda = dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)

        If obCelda.Cells("rec_movimiento").Value() = "S" Then
            frmAporteParafiscalRegistro.txtCodigoCreditoCausacion.Text = obCelda.Cells("cod_cuenta").Value
            frmAporteParafiscalRegistro.txtCuentaCreditoCausacion.Text = obCelda.Cells("nom_cuenta").Value
            Me.Close()

        Else
            MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
            Exit Sub

        End If
        obCelda = Nothing
    End Sub

    ''' <summary>
    ''' Debit-causation pair on frmIncentivoRegistro.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Debito_Causacion_Incentivo()
        Dim obCelda As DataGridViewRow
        obCelda = dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)

        If obCelda.Cells("rec_movimiento").Value() = "S" Then
            frmIncentivoRegistro.txtCodigoDebitoCausacion.Text = obCelda.Cells("cod_cuenta").Value
            frmIncentivoRegistro.txtCuentaDebitoCausacion.Text = obCelda.Cells("nom_cuenta").Value
            Me.Close()

        Else
            MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
            Exit Sub

        End If
        obCelda = Nothing
    End Sub

    ''' <summary>
    ''' Credit-causation pair on frmIncentivoRegistro.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Credito_Causacion_Incentivo()
        Dim obCelda As DataGridViewRow
        obCelda = dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)

        If obCelda.Cells("rec_movimiento").Value() = "S" Then
            frmIncentivoRegistro.txtCodigoCreditoCausacion.Text = obCelda.Cells("cod_cuenta").Value
            frmIncentivoRegistro.txtCuentaCreditoCausacion.Text = obCelda.Cells("nom_cuenta").Value
            Me.Close()

        Else
            MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
            Exit Sub

        End If
        obCelda = Nothing
    End Sub

    ''' <summary>
    ''' Debit-causation pair on frmRetroactivoSueldoRegistro.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Debito_Causacion_Retroactivo()
        Dim obCelda As DataGridViewRow
        obCelda = dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)

        If obCelda.Cells("rec_movimiento").Value() = "S" Then
            frmRetroactivoSueldoRegistro.txtCodigoDebitoCausacion.Text = obCelda.Cells("cod_cuenta").Value
            frmRetroactivoSueldoRegistro.txtCuentaDebitoCausacion.Text = obCelda.Cells("nom_cuenta").Value
            Me.Close()

        Else
            MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
            Exit Sub

        End If
        obCelda = Nothing
    End Sub

    ''' <summary>
    ''' Credit-causation pair on frmRetroactivoSueldoRegistro.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Credito_Causacion_Retroactivo()
        Dim obCelda As DataGridViewRow
        obCelda = dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)

        If obCelda.Cells("rec_movimiento").Value() = "S" Then
            frmRetroactivoSueldoRegistro.txtCodigoCreditoCausacion.Text = obCelda.Cells("cod_cuenta").Value
            frmRetroactivoSueldoRegistro.txtCuentaCreditoCausacion.Text = obCelda.Cells("nom_cuenta").Value
            Me.Close()

        Else
            MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
            Exit Sub

        End If
        obCelda = Nothing
    End Sub

    ''' <summary>
    ''' Bank pair on frmOperadorPlanillaIntegradaRegistro, keyed by "Codigo Cuenta Operador
    ''' Planilla".
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Operador_Planilla_Integrada()
        Dim obCelda As DataGridViewRow
        obCelda = dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)

        If obCelda.Cells("rec_movimiento").Value() = "S" Then
            frmOperadorPlanillaIntegradaRegistro.txtCodigoBanco.Text = obCelda.Cells("cod_cuenta").Value
            frmOperadorPlanillaIntegradaRegistro.txtCuentaBanco.Text = obCelda.Cells("nom_cuenta").Value
            Me.Close()

        Else
            MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
            Exit Sub

        End If
        obCelda = Nothing
    End Sub


    ''' <summary>
    ''' Bank-payment pair on frmAporteParafiscalRegistro. It sits apart from the other parafiscal
    ''' routines in the file but is dispatched next to them.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Banco_Pago_Aporte_Parafiscal()
        Dim obCelda As DataGridViewRow
        obCelda = dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)

        If obCelda.Cells("rec_movimiento").Value() = "S" Then
            frmAporteParafiscalRegistro.txtCodigoBancoPago.Text = obCelda.Cells("cod_cuenta").Value
            frmAporteParafiscalRegistro.txtCuentaBancoPago.Text = obCelda.Cells("nom_cuenta").Value
            Me.Close()

        Else
            MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
            Exit Sub

        End If
        obCelda = Nothing
    End Sub


    ''' <summary>
    ''' Debit-causation pair on frmAporteCesantiasRegistro.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Debito_Causacion_Cesantias()
        Dim obCelda As DataGridViewRow
        obCelda = dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)

        If obCelda.Cells("rec_movimiento").Value() = "S" Then
            frmAporteCesantiasRegistro.txtCodigoDebitoCausacion.Text = obCelda.Cells("cod_cuenta").Value
            frmAporteCesantiasRegistro.txtCuentaDebitoCausacion.Text = obCelda.Cells("nom_cuenta").Value
            Me.Close()

        Else
            MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
            Exit Sub

        End If
        obCelda = Nothing
    End Sub

    ''' <summary>
    ''' Debit-causation pair on frmprimaserviciosregistro.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Debito_Causacion_primaservicios()
        Dim obCelda As DataGridViewRow
        obCelda = dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)

        If obCelda.Cells("rec_movimiento").Value() = "S" Then
            frmprimaserviciosregistro.txtCodigoDebitoCausacion.Text = obCelda.Cells("cod_cuenta").Value
            frmprimaserviciosregistro.txtCuentaDebitoCausacion.Text = obCelda.Cells("nom_cuenta").Value
            Me.Close()

        Else
            MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
            Exit Sub

        End If
        obCelda = Nothing
    End Sub

    ''' <summary>
    ''' Credit-causation pair on frmprimaserviciosregistro.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Credito_Causacion_primaservicios()
        Dim obCelda As DataGridViewRow
        obCelda = dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)

        If obCelda.Cells("rec_movimiento").Value() = "S" Then
            frmprimaserviciosregistro.txtCodigoCreditoCausacion.Text = obCelda.Cells("cod_cuenta").Value
            frmprimaserviciosregistro.txtCuentaCreditoCausacion.Text = obCelda.Cells("nom_cuenta").Value
            Me.Close()

        Else
            MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
            Exit Sub

        End If
        obCelda = Nothing
    End Sub


    ''' <summary>
    ''' Credit-causation pair on frmAporteCesantiasRegistro.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Credito_Causacion_Cesantias()
        Dim obCelda As DataGridViewRow
        obCelda = dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)

        If obCelda.Cells("rec_movimiento").Value() = "S" Then
            frmAporteCesantiasRegistro.txtCodigoCreditoCausacion.Text = obCelda.Cells("cod_cuenta").Value
            frmAporteCesantiasRegistro.txtCuentaCreditoCausacion.Text = obCelda.Cells("nom_cuenta").Value
            Me.Close()

        Else
            MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
            Exit Sub

        End If
        obCelda = Nothing
    End Sub

    ''' <summary>
    ''' This routine serves two dispatch keys, so it reads g_strEnviar again. Only the cesantias
    ''' bank key writes to frmAporteCesantiasRegistro. Any other value, which from
    ''' btnSeleccionar_Click can only be the primaservicios bank key, goes to
    ''' frmprimaserviciosregistro's bank-payment boxes.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Banco_Pago_Aporte_Cesatias()
        Dim obCelda As DataGridViewRow
        obCelda = dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)

        If obCelda.Cells("rec_movimiento").Value() = "S" Then
            ' Uses the same case-insensitive comparison as the dispatcher, so this literal must
            ' keep the exact key text used there.
            If UCase(g_strEnviar) = UCase("Codigo Cuenta Banco Pago Aporte Cesantias") Then
                frmAporteCesantiasRegistro.txtCodigoBancoPago.Text = obCelda.Cells("cod_cuenta").Value
                frmAporteCesantiasRegistro.txtCuentaBancoPago.Text = obCelda.Cells("nom_cuenta").Value
            Else
                frmprimaserviciosregistro.txtCodigoBancoPago.Text = obCelda.Cells("cod_cuenta").Value
                frmprimaserviciosregistro.txtCuentaBancoPago.Text = obCelda.Cells("nom_cuenta").Value
            End If
            Me.Close()

        Else
            MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
            Exit Sub

        End If
        obCelda = Nothing
    End Sub

    ''' <summary>
    ''' Debit-causation pair on frmvacacionesregistro.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Debito_Causacion_vacaciones()
        Dim obCelda As DataGridViewRow
        obCelda = dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)

        If obCelda.Cells("rec_movimiento").Value() = "S" Then
            frmvacacionesregistro.txtCodigoDebitoCausacion.Text = obCelda.Cells("cod_cuenta").Value
            frmvacacionesregistro.txtCuentaDebitoCausacion.Text = obCelda.Cells("nom_cuenta").Value
            Me.Close()

        Else
            MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
            Exit Sub

        End If
        obCelda = Nothing
    End Sub

    ''' <summary>
    ''' Credit-causation pair on frmvacacionesregistro.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Credito_Causacion_vacaciones()
        Dim obCelda As DataGridViewRow
        obCelda = dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)

        If obCelda.Cells("rec_movimiento").Value() = "S" Then
            frmvacacionesregistro.txtCodigoCreditoCausacion.Text = obCelda.Cells("cod_cuenta").Value
            frmvacacionesregistro.txtCuentaCreditoCausacion.Text = obCelda.Cells("nom_cuenta").Value
            Me.Close()

        Else

            MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
            Exit Sub

        End If
        obCelda = Nothing
    End Sub

    ''' <summary>
    ''' Bank-payment pair on frmvacacionesregistro.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Banco_Pago_Aporte_vacaciones()
        Dim obCelda As DataGridViewRow
        obCelda = dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)

        If obCelda.Cells("rec_movimiento").Value() = "S" Then
            frmvacacionesregistro.txtCodigoBancoPago.Text = obCelda.Cells("cod_cuenta").Value
            frmvacacionesregistro.txtCuentaBancoPago.Text = obCelda.Cells("nom_cuenta").Value
            Me.Close()

        Else

            MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
            Exit Sub

        End If
        obCelda = Nothing
    End Sub


    ''' <summary>
    ''' g_strEnviar picks the routine that receives the chosen row. Both sides pass through UCase,
    ''' so the match ignores case: a key stored as "codigo banco salario" still reaches
    ''' Enviar_Codigo_Cuenta_Banco_Salario. There is no Case Else, so an unknown key does nothing
    ''' and the form stays open.
    ''' </summary>
    Private Sub btnSeleccionar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionar.Click
        ' Resume Next also catches errors raised inside the called routines, such as pressing
        ' Seleccionar with no current row. The failed call is abandoned, the sub ends with nothing
        ' copied, and the form stays open.
        On Error Resume Next
        Select Case UCase(g_strEnviar)

            Case UCase("Codigo Debito Causacion Auxilio")
                Enviar_Codigo_Cuenta_Debito_Causacion_Auxilio()

            Case UCase("Codigo Credito Causacion Auxilio")
                Enviar_Codigo_Cuenta_Credito_Causacion_Auxilio()

            Case UCase("Codigo Cuenta Contable Deduccion")
                Enviar_Codigo_Cuenta_Contable_Deduccion()

            Case UCase("Codigo Cuenta Contable Descuento")
                Enviar_Codigo_Cuenta_Contable_Descuento()

            Case UCase("Codigo Debito Causacion Salario")
                Enviar_Codigo_Cuenta_Debito_Causacion_Salario()

            Case UCase("Codigo Credito Causacion Salario")
                Enviar_Codigo_Cuenta_Credito_Causacion_Salario()

            Case UCase("Codigo Banco Salario")
                Enviar_Codigo_Cuenta_Banco_Salario()

            Case UCase("Codigo Debito Causacion Bonificacion")
                Enviar_Codigo_Cuenta_Debito_Causacion_Bonificicacion()

            Case UCase("Codigo Credito Causacion Bonificacion")
                Enviar_Codigo_Cuenta_Credito_Causacion_Bonificicacion()

            Case UCase("Codigo Debito Causacion horasextras")
                ' The overtime cases pass frmhorasextrasRegistro's debit boxes to the shared
                ' routine instead of having a routine of their own.
                Enviar_Codigo_Cuenta_horasextras(frmhorasextrasRegistro.txtCodigoDebitoCausacion, frmhorasextrasRegistro.txtCuentaDebitoCausacion)

            Case UCase("Codigo Credito Causacion horasextras")
                Enviar_Codigo_Cuenta_horasextras(frmhorasextrasRegistro.txtCodigoCreditoCausacion, frmhorasextrasRegistro.txtCuentaCreditoCausacion)

            Case UCase("Codigo Debito Causacion Aporte Patronal Salud")
                Enviar_Codigo_Cuenta_Debito_Causacion_Aporte_Patronal_Salud()

            Case UCase("Codigo Credito Causacion Aporte Patronal Salud")
                Enviar_Codigo_Cuenta_Credito_Causacion_Aporte_Patronal_Salud()

            Case UCase("Codigo Cuenta Banco Pago Aporte Patronal Salud")
                Enviar_Codigo_Cuenta_Banco_Pago_Aporte_Patronal_Salud()

            Case UCase("Codigo Debito Causacion Aporte Patronal Pension")
                Enviar_Codigo_Cuenta_Debito_Causacion_Aporte_Patronal_Pension()

            Case UCase("Codigo Credito Causacion Aporte Patronal Pension")
                Enviar_Codigo_Cuenta_Credito_Causacion_Aporte_Patronal_Pension()

            Case UCase("Codigo Cuenta Banco Pago Aporte Patronal Pension")
                Enviar_Codigo_Cuenta_Banco_Pago_Aporte_Patronal_Pension()

            Case UCase("Codigo Debito Causacion Aporte Patronal Riesgos")
                Enviar_Codigo_Cuenta_Debito_Causacion_Aporte_Patronal_Riesgos()

            Case UCase("Codigo Credito Causacion Aporte Patronal Riesgos")
                Enviar_Codigo_Cuenta_Credito_Causacion_Aporte_Patronal_Riesgos()

            Case UCase("Codigo Cuenta Banco Pago Aporte Patronal Riesgos")
                Enviar_Codigo_Cuenta_Banco_Pago_Aporte_Patronal_Riesgos()

            Case UCase("Codigo Debito Causacion Aporte Parafiscal")
                Enviar_Codigo_Cuenta_Debito_Causacion_Aporte_Parafiscal()

            Case UCase("Codigo Credito Causacion Aporte Parafiscal")
                Enviar_Codigo_Cuenta_Credito_Causacion_Aporte_Parafiscal()

            Case UCase("Codigo Cuenta Banco Pago Aporte Parafiscal")
                Enviar_Codigo_Cuenta_Banco_Pago_Aporte_Parafiscal()

            Case UCase("Codigo Debito Causacion Incentivo")
                Enviar_Codigo_Cuenta_Debito_Causacion_Incentivo()

            Case UCase("Codigo Credito Causacion Incentivo")
                Enviar_Codigo_Cuenta_Credito_Causacion_Incentivo()

            Case UCase("Codigo Debito Causacion Retroactivo")
                Enviar_Codigo_Cuenta_Debito_Causacion_Retroactivo()
            ' The lowercase "credito" in this key makes no difference, because both sides are
            ' upper-cased before comparing.
            Case UCase("Codigo credito Causacion Retroactivo")
                Enviar_Codigo_Cuenta_Credito_Causacion_Retroactivo()

            Case UCase("Codigo Cuenta Operador Planilla")
                Enviar_Codigo_Cuenta_Operador_Planilla_Integrada()

            Case UCase("Codigo Debito Causacion aporte Cesantias")
                Enviar_Codigo_Cuenta_Debito_Causacion_Cesantias()
            Case UCase("Codigo Credito Causacion aporte Cesantias")
                Enviar_Codigo_Cuenta_Credito_Causacion_Cesantias()
            Case UCase("Codigo Cuenta Banco Pago Aporte Cesantias")
                Enviar_Codigo_Cuenta_Banco_Pago_Aporte_Cesatias()

            Case UCase("Codigo Debito Causacion aporte primaservicios")
                Enviar_Codigo_Cuenta_Debito_Causacion_primaservicios()
            Case UCase("Codigo Credito Causacion aporte primaservicios")
                Enviar_Codigo_Cuenta_Credito_Causacion_primaservicios()
            Case UCase("Codigo Cuenta Banco Pago Aporte primaservicios")
                ' The primaservicios bank key reuses the cesantias bank routine, which tells the
                ' two keys apart by reading g_strEnviar again.
                Enviar_Codigo_Cuenta_Banco_Pago_Aporte_Cesatias()

            Case UCase("Codigo Debito Causacion aporte vacaciones")
                Enviar_Codigo_Cuenta_Debito_Causacion_vacaciones()
            Case UCase("Codigo Credito Causacion aporte vacaciones")
                Enviar_Codigo_Cuenta_Credito_Causacion_vacaciones()
            Case UCase("Codigo Cuenta Banco Pago Aporte vacaciones")
                Enviar_Codigo_Cuenta_Banco_Pago_Aporte_vacaciones()
        End Select
    End Sub

    ''' <summary>
    ''' Closing without choosing leaves the target form's boxes as they were.
    ''' </summary>
    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Every close path, whether Cancelar or a successful selection, ends here and disposes the
    ''' form together with its controls.
    ''' </summary>
    Private Sub frmSelCueContabilidad_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' This handler only assigns button icons. Resume Next lets the form open even if a resource
    ''' lookup fails, and GoTo 0 restores normal error handling afterwards.
    ''' </summary>
    Private Sub frmSelCueContabilidad_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        'icono para los botones
        btnCancelar.Image = My.Resources.Recursos.prohibido16
        btnBuscar.Image = My.Resources.Recursos.buscar16
        btnSeleccionar.Image = My.Resources.Recursos.aceptar16
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Runs on every radio change, so each text box follows its own radio button's Checked state.
    ''' The remaining arguments go to ActDes exactly as written.
    ''' </summary>
    Private Sub ActivarObjetos()

        ActDes(txtCuenta, rbtCuenta.Checked, Nothing, "Vacio", "Vacio")
        ActDes(txtCodigo, rbtCodigoCuenta.Checked, Nothing, "Vacio", "Vacio")

    End Sub

    ''' <summary>
    ''' Focus is set in Shown rather than Load because a control cannot take focus before the form
    ''' is visible. txtCuenta gets focus whichever radio button starts checked.
    ''' </summary>
    Private Sub frmSelCueContabilidad_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        txtCuenta.Focus()
    End Sub

    ''' <summary>
    ''' Both radio buttons share this handler, and ActivarObjetos reads both Checked states fresh
    ''' each time, so running it for either button gives the same result.
    ''' </summary>
    Private Sub rbt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtCodigoCuenta.CheckedChanged, rbtCuenta.CheckedChanged
        ActivarObjetos()
    End Sub

    ''' <summary>
    ''' AutoGenerateColumns must be off before Buscar_Cuenta first binds the grid. Otherwise every
    ''' field returned by SELECT * would get its own column next to the predefined cod_cuenta,
    ''' nom_cuenta and rec_movimiento columns that the Enviar_ routines read.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        dgvCuenta.AutoGenerateColumns = False
    End Sub
End Class
