''' <summary>
''' Lists the ledger accounts of year g_intAño from table contabilidad. It writes the code and name
''' of the chosen row into the form picked by g_strEnviar. Only rows whose rec_movimiento is "S" can
''' be sent; any other row shows a message and the dialog stays open. The form disposes itself when
''' closed, so every use needs a new instance.
''' </summary>
Public Class frmSelCueContabilidad
    ''' <summary>
    ''' Must be set before the form is shown, because Load copies it into txtCodigo. It filters only
    ''' once the user switches to code search and presses Buscar.
    ''' </summary>
    Friend m_strCodigo As String

#Region " Botones : Buscar "
    ''' <summary>
    ''' An empty box is refused for the selected criterion. With an empty name the query becomes
    ''' LIKE '%%' and lists every named account of the year. rbtCuenta starts checked and shares
    ''' panel2 with rbtCodigoCuenta, so one of the two branches applies.
    ''' </summary>
    Friend Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        ' An error in validation or in Buscar_Cuenta jumps to L1 and skips the rest of the styling
        ' loop.
        On Error GoTo L1
        'Criterio Busqueda
        If rbtCuenta.Checked = True Then
            ' Only a truly empty box is refused. A box holding only spaces passes and is searched
            ' as typed, so "  " lists every name that contains two spaces in a row.
            If txtCuenta.Text = "" Then
                ' The message box uses g_strApp as its caption, as every message box in this form
                ' does.
                MsgBox("Debe ingresar el nombre completo o parcial para realizar la búsqueda.", MsgBoxStyle.Information, g_strApp)
                ' Focus goes back to the box that failed, so the user can type at once without
                ' clicking.
                txtCuenta.Focus()
                ' Leaving before Buscar_Cuenta keeps the grid showing the previous search's rows.
                ' Nothing is cleared, so the visible list can belong to an older criterion.
                Exit Sub
            End If
        ElseIf rbtCodigoCuenta.Checked = True Then 'Por Código
            ' The code box is checked only when code search is selected. Text left in the name box
            ' is then ignored, because the code branch of Buscar_Cuenta reads only txtCodigo.
            If txtCodigo.Text = "" Then
                MsgBox("Debe ingresar el código completo parcial para realizar la búsqueda.", MsgBoxStyle.Information, g_strApp)
                txtCodigo.Focus()
                ' As with the name check, the grid keeps whatever the last successful search
                ' loaded.
                Exit Sub
            End If
        End If
        ' Buscar_Cuenta reads the criterion buttons and the SI/NO buttons again itself. The mode
        ' it uses is whatever is checked at the moment of this click, not when the box was filled.
        Call Buscar_Cuenta()
' Control reaches L1 both after a normal search and after an error, so f_blnError runs every time
' Buscar_Cuenta has been called. The Exit Sub paths above skip it.
L1:
        ' strMsg is declared anew on every run. No text from an earlier click reaches f_blnError.
        Dim strMsg As String = ""
        f_blnError(strMsg)
    End Sub

    ''' <summary>
    ''' Local mode (rbtno, checked at start) searches cod_cue or nom_cue and keeps only rows with
    ''' tradicional = 'S'. NIIF mode (rbtsi) searches cod_cue_niif or nom_cue_niif and does not test
    ''' tradicional. Both modes are limited to year g_intAño. Changing SI/NO applies at the next
    ''' search.
    ''' </summary>
    Private Sub Buscar_Cuenta()
        ' Every field named in a designer DataPropertyName must come back from this query:
        ' ide_contabilidad, cod_cue, cod_cue_niif, nom_cue, nom_cue_niif, rec_mov, tradicional and
        ' niif. AutoGenerateColumns is off, so only those designer columns are filled.
        Dim strSQL As String = "SELECT * FROM contabilidad "
        ' Any state other than rbtno checked falls to the NIIF branch. If neither SI nor NO were
        ' checked, the NIIF columns would be searched.
        If rbtno.Checked = True Then
            ' The WHERE clause is built only inside these branches, and each branch carries its
            ' own year, tradicional and range conditions. A new criterion added here has to repeat
            ' them to keep the list limited to g_intAño.
            If rbtCodigoCuenta.Checked = True Then
                ' Code search is a prefix match: '51' finds '5105' and '510506' but not '4151'.
                ' Single quotes in the input are doubled so they stay inside the SQL string
                ' literal. The BETWEEN compares strings, not numbers, so '5105' passes while a
                ' code beginning with '0' sorts below '1' and is dropped.
                strSQL = strSQL & "WHERE cod_cue LIKE '" & Replace(txtCodigo.Text, "'", "''") & "%' AND anno_con ='" & g_intAño & "' AND tradicional = 'S' AND cod_cue BETWEEN '1' AND '999999999999'"
            ElseIf rbtCuenta.Checked = True Then
                ' Name search is a contains match, so the text may appear anywhere in nom_cue. The
                ' cod_cue range filter still applies, so a matching name whose code falls outside
                ' it is not listed.
                strSQL = strSQL & "WHERE nom_cue LIKE '%" & Replace(txtCuenta.Text, "'", "''") & "%' AND anno_con ='" & g_intAño & "' AND tradicional = 'S' AND cod_cue BETWEEN '1' AND '999999999999'"
            End If

        Else
            ' In NIIF mode the prefix is matched against cod_cue_niif. Typing '51' lists rows
            ' whose NIIF code starts with 51 even when their local cod_cue starts with something
            ' else.
            If rbtCodigoCuenta.Checked = True Then
                ' The same prefix and string-range rules apply here to cod_cue_niif. Rows whose
                ' tradicional is not 'S' are listed as well. Non-niif senders copy the NIIF pair
                ' only for rows with tradicional 'S'.
                strSQL = strSQL & "WHERE cod_cue_niif LIKE '" & Replace(txtCodigo.Text, "'", "''") & "%' AND anno_con ='" & g_intAño & "' AND cod_cue_niif BETWEEN '1' AND '999999999999'"
            ElseIf rbtCuenta.Checked = True Then
                ' The text is matched only against nom_cue_niif, so a row whose local nom_cue
                ' contains it but whose NIIF name does not is left out. The range test is on
                ' cod_cue_niif, so a row whose NIIF code is empty or null is dropped as well.
                strSQL = strSQL & "WHERE nom_cue_niif LIKE '%" & Replace(txtCuenta.Text, "'", "''") & "%' AND anno_con ='" & g_intAño & "' AND cod_cue_niif BETWEEN '1' AND '999999999999'"
            End If
        End If

        ' Rows are always ordered by the local code cod_cue, also when filtering on the NIIF
        ' columns. The table name "t" given to f_dsDataSet is the one DataMember selects, so the
        ' two must stay equal.
        dgvCuenta.DataSource = f_dsDataSet(strSQL & " ORDER BY cod_cue", "t", cn, Nothing)
        dgvCuenta.DataMember = "t"
        ' Fonts and colours are set per cell after binding. A new search rebuilds the rows, so
        ' these styles are applied again on every search.
        For i = 0 To dgvCuenta.Rows.Count - 1
            ' Column visibility applies to the whole grid, not to one row. Setting it on every
            ' pass gives the same result as setting it once, provided at least one row came back.
            If rbtsi.Checked = True Then
                ' Columns(1) and Columns(3) are cod_cuenta and nom_cuenta only because of their
                ' position in the designer's AddRange. Reordering the columns there changes which
                ' ones get hidden. The hiding sits inside the row loop, so with zero rows nothing
                ' is hidden.
                dgvCuenta.Columns(1).Visible = False
                ' Hidden cells keep their values. Senders can still read cod_cuenta and nom_cuenta
                ' from a row listed in NIIF mode, and the local senders do exactly that.
                dgvCuenta.Columns(3).Visible = False
            Else
                ' After a NIIF search, the local columns become visible again only when a later NO
                ' search returns at least one row.
                dgvCuenta.Columns(1).Visible = True
                dgvCuenta.Columns(3).Visible = True
            End If
            ' Codes shorter than 5 characters are bold: '5105' (4) is bold, '51050' (5) is not.
            ' The length is taken from the local code even when the NIIF columns are the ones
            ' shown.
            If Len(dgvCuenta.Rows(i).Cells("cod_cuenta").Value) < 5 Then
                ' Each styled cell gets its own new 8.5-point Font built on the form's font
                ' family. Bold rows keep the form's typeface and change only weight and size.
                dgvCuenta.Rows(i).Cells("cod_cuenta").Style.Font = New Font(Me.Font.FontFamily, 8.5, FontStyle.Bold)
                dgvCuenta.Rows(i).Cells("nom_cuenta").Style.Font = New Font(Me.Font.FontFamily, 8.5, FontStyle.Bold)
                ' nom_cuenta_niif is bolded together with the local name, so the rule still shows
                ' in NIIF mode where nom_cuenta is hidden. cod_cuenta_niif is not in this list and
                ' keeps the grid's default font.
                dgvCuenta.Rows(i).Cells("nom_cuenta_niif").Style.Font = New Font(Me.Font.FontFamily, 8.5, FontStyle.Bold)
                dgvCuenta.Rows(i).Cells("rec_movimiento").Style.Font = New Font(Me.Font.FontFamily, 8.5, FontStyle.Bold)
            End If

            ' Blue marks the same rows the senders accept (rec_movimiento = "S"), so only blue
            ' rows can be sent back.
            If dgvCuenta.Rows(i).Cells("rec_movimiento").Value = "S" Then
                ' cod_cuenta_niif gets no colour either. In NIIF mode the visible name and flag
                ' columns of a sendable row turn blue while the visible code column does not.
                dgvCuenta.Rows(i).Cells("cod_cuenta").Style.ForeColor = Color.Blue
                dgvCuenta.Rows(i).Cells("nom_cuenta").Style.ForeColor = Color.Blue
                dgvCuenta.Rows(i).Cells("nom_cuenta_niif").Style.ForeColor = Color.Blue
                dgvCuenta.Rows(i).Cells("rec_movimiento").Style.ForeColor = Color.Blue
            End If
        Next
    End Sub
#End Region

#Region " Botones : Seleccionar"

    ''' <summary>
    ''' Writes the local debit pair of frmAuxilioRegistro. When the row's tradicional is "S", the
    ''' NIIF code and name go to the niif pair too, so one pick fills both sets. The Contable,
    ''' Causacion and Banco senders that follow use the same pattern for their own forms and field
    ''' pairs.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Debito_Causacion_Auxilio()
        ' CurrentRow is Nothing when the grid has no rows. The exception this raises is swallowed
        ' by the caller's On Error Resume Next, and nothing is sent.
        With dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)
            ' rec_movimiento is read from the grid cell, not queried again. The value is the one
            ' loaded by the last search, even if the table has changed since.
            If .Cells("rec_movimiento").Value = "S" Then
                ' Values go into the target text boxes as they are held in the grid. No trimming
                ' or formatting is done, so a code with trailing spaces arrives with them.
                frmAuxilioRegistro.txtCodigoDebitoCausacion.Text = .Cells("cod_cuenta").Value
                frmAuxilioRegistro.txtCuentaDebitoCausacion.Text = .Cells("nom_cuenta").Value
                ' In local mode the query already keeps only tradicional = 'S' rows. This test
                ' therefore decides mostly for rows listed in NIIF mode, where tradicional is not
                ' filtered.
                If .Cells("tradicional").Value = "S" Then
                    ' Cell values are converted to String on assignment. If cod_cue_niif or
                    ' nom_cue_niif is null on a row with tradicional "S", the conversion throws.
                    ' The local pair above is already written at that point, and Me.Close is not
                    ' reached.
                    frmAuxilioRegistro.txtCodigoDebitoCausacionniif.Text = .Cells("cod_cuenta_niif").Value
                    frmAuxilioRegistro.txtCuentaDebitoCausacionniif.Text = .Cells("nom_cuenta_niif").Value
                End If

                ' Closing is the only sign of a successful pick, and the result lives in the
                ' target form's text boxes. When the dialog is shown with ShowDialog, a Close
                ' without a DialogResult reports Cancel, the same as btnCancelar.
                Me.Close()
            Else
                ' The row is refused before anything is written to frmAuxilioRegistro. Fields
                ' filled by an earlier pick stay as they were.
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                ' Leaving without Close keeps the dialog open on the same grid, so the user can
                ' pick a blue row instead.
                Exit Sub
            End If
        End With
    End Sub

    ''' <summary>
    ''' Credit counterpart of the sender above. It runs the same checks but writes the
    ''' CreditoCausacion pair of frmAuxilioRegistro, plus its niif pair for tradicional "S" rows.
    ''' Both dispatch lists reach it.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Credito_Causacion_Auxilio()
        ' Indexing Rows with CurrentRow.Index returns the current row itself. With no current row,
        ' reading Index fails before any cell is read, so nothing is written.
        With dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)
            If .Cells("rec_movimiento").Value = "S" Then
                frmAuxilioRegistro.txtCodigoCreditoCausacion.Text = .Cells("cod_cuenta").Value
                frmAuxilioRegistro.txtCuentaCreditoCausacion.Text = .Cells("nom_cuenta").Value
                ' When tradicional is not "S", the CreditoCausacionniif pair keeps its previous
                ' contents, which may come from an earlier pick.
                If .Cells("tradicional").Value = "S" Then
                    frmAuxilioRegistro.txtCodigoCreditoCausacionniif.Text = .Cells("cod_cuenta_niif").Value
                    frmAuxilioRegistro.txtCuentaCreditoCausacionniif.Text = .Cells("nom_cuenta_niif").Value
                End If

                ' Close is the last statement on the success path. Neither this sender nor its
                ' dispatcher touches dgvCuenta afterwards, which matters because FormClosed
                ' disposes the form.
                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub

    ''' <summary>
    ''' Writes only the NIIF pair. The local pair on frmAuxilioRegistro is left as it was. This
    ''' sender is reachable only through btnSeleccionar_Click.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Debito_Causacion_Auxilio_niif()
        With dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)
            ' The movement flag is still required although only NIIF values are sent. A row whose
            ' rec_movimiento is not "S" is refused here as in the local senders.
            If .Cells("rec_movimiento").Value = "S" Then
                ' No tradicional test guards this write. A row listed in NIIF mode with
                ' tradicional other than "S" can still fill the niif pair through this sender.
                frmAuxilioRegistro.txtCodigoDebitoCausacionniif.Text = .Cells("cod_cuenta_niif").Value
                frmAuxilioRegistro.txtCuentaDebitoCausacionniif.Text = .Cells("nom_cuenta_niif").Value
                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub

    ''' <summary>
    ''' Mirror of the debit niif sender. It writes only the CreditoCausacionniif pair of
    ''' frmAuxilioRegistro and, like it, is reached only from btnSeleccionar_Click; a double-click
    ''' with this key does nothing.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Credito_Causacion_Auxilio_niif()
        With dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)
            If .Cells("rec_movimiento").Value = "S" Then
                frmAuxilioRegistro.txtCodigoCreditoCausacionniif.Text = .Cells("cod_cuenta_niif").Value
                frmAuxilioRegistro.txtCuentaCreditoCausacionniif.Text = .Cells("nom_cuenta_niif").Value
                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub
    ''' <summary>
    ''' Fills txtCodigoContable and txtCuentaContable of frmDeduccionRegistro. For tradicional "S"
    ''' rows it also fills the Contableniif pair. Both dispatch lists reach it.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Contable_Deduccion()
        With dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)
            If .Cells("rec_movimiento").Value = "S" Then
                frmDeduccionRegistro.txtCodigoContable.Text = .Cells("cod_cuenta").Value
                frmDeduccionRegistro.txtCuentaContable.Text = .Cells("nom_cuenta").Value
                If .Cells("tradicional").Value = "S" Then
                    ' If this NIIF copy fails to convert, the local Contable pair above is already
                    ' filled and the dialog stays open. frmDeduccionRegistro can then hold a local
                    ' account without its NIIF values.
                    frmDeduccionRegistro.txtCodigoContableniif.Text = .Cells("cod_cuenta_niif").Value
                    frmDeduccionRegistro.txtCuentaContableniif.Text = .Cells("nom_cuenta_niif").Value
                End If

                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub
    ''' <summary>
    ''' NIIF-only sender for frmDeduccionRegistro, reached only from btnSeleccionar_Click. With this
    ''' key in g_strEnviar, double-clicking a row changes nothing and leaves the dialog open.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Contable_Deduccion_niif()
        With dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)
            If .Cells("rec_movimiento").Value = "S" Then

                ' Only the Contableniif pair changes. txtCodigoContable and txtCuentaContable keep
                ' whatever they held before.
                frmDeduccionRegistro.txtCodigoContableniif.Text = .Cells("cod_cuenta_niif").Value
                frmDeduccionRegistro.txtCuentaContableniif.Text = .Cells("nom_cuenta_niif").Value


                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same shape as the Deduccion sender, aimed at the Contable pair of frmDescuentoRegistro. It
    ''' copies the NIIF pair only for tradicional "S" rows and is reached from both dispatch lists.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Contable_Descuento()

        With dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)
            If .Cells("rec_movimiento").Value = "S" Then
                frmDescuentoRegistro.txtCodigoContable.Text = .Cells("cod_cuenta").Value
                frmDescuentoRegistro.txtCuentaContable.Text = .Cells("nom_cuenta").Value
                ' In NIIF mode the listed rows are not filtered by tradicional. A row without "S"
                ' fills only the local Contable pair here, and its NIIF values must be sent with
                ' the Descuento niif key.
                If .Cells("tradicional").Value = "S" Then

                    frmDescuentoRegistro.txtCodigoContableniif.Text = .Cells("cod_cuenta_niif").Value
                    frmDescuentoRegistro.txtCuentaContableniif.Text = .Cells("nom_cuenta_niif").Value
                End If

                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub
    ''' <summary>
    ''' Reached from both the double-click dispatch and btnSeleccionar_Click.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Contable_Descuento_niif()

        With dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)
            If .Cells("rec_movimiento").Value = "S" Then


                ' Only the Contableniif pair of frmDescuentoRegistro is replaced.
                ' txtCodigoContable and txtCuentaContable are left as they were.
                frmDescuentoRegistro.txtCodigoContableniif.Text = .Cells("cod_cuenta_niif").Value
                frmDescuentoRegistro.txtCuentaContableniif.Text = .Cells("nom_cuenta_niif").Value


                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub

    ''' <summary>
    ''' Debit sender for frmSalarioTerceroRegistro. It fills the DebitoCausacion pair and, when
    ''' tradicional is "S", the DebitoCausacionniif pair, so one double-click can set both.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Debito_Causacion_Salario()
        With dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)
            If .Cells("rec_movimiento").Value = "S" Then

                frmSalarioTerceroRegistro.txtCodigoDebitoCausacion.Text = .Cells("cod_cuenta").Value
                frmSalarioTerceroRegistro.txtCuentaDebitoCausacion.Text = .Cells("nom_cuenta").Value

                ' A row with tradicional other than "S" leaves DebitoCausacionniif as it was. The
                ' separate niif key, available only through the Seleccionar button, is the way to
                ' set it then.
                If .Cells("tradicional").Value = "S" Then
                    frmSalarioTerceroRegistro.txtCodigoDebitoCausacionniif.Text = .Cells("cod_cuenta_niif").Value
                    frmSalarioTerceroRegistro.txtCuentaDebitoCausacionniif.Text = .Cells("nom_cuenta_niif").Value
                End If

                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub

    ''' <summary>
    ''' Credit counterpart for frmSalarioTerceroRegistro, with the same movement and tradicional
    ''' rules. Both dispatch lists reach it.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Credito_Causacion_Salario()
        With dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)
            If .Cells("rec_movimiento").Value = "S" Then

                frmSalarioTerceroRegistro.txtCodigoCreditoCausacion.Text = .Cells("cod_cuenta").Value
                frmSalarioTerceroRegistro.txtCuentaCreditoCausacion.Text = .Cells("nom_cuenta").Value

                ' The CreditoCausacionniif pair is written only under this test. Otherwise the
                ' Salario form keeps whatever NIIF credit account it had.
                If .Cells("tradicional").Value = "S" Then
                    frmSalarioTerceroRegistro.txtCodigoCreditoCausacionniif.Text = .Cells("cod_cuenta_niif").Value
                    frmSalarioTerceroRegistro.txtCuentaCreditoCausacionniif.Text = .Cells("nom_cuenta_niif").Value
                End If

                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub
    ''' <summary>
    ''' Fills the Banco pair of frmSalarioTerceroRegistro. The field names carry no Causacion part,
    ''' but the movement check and the tradicional rule are the same as in the debit and credit
    ''' senders.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Banco_Salario()
        With dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)
            If .Cells("rec_movimiento").Value = "S" Then

                frmSalarioTerceroRegistro.txtCodigoBanco.Text = .Cells("cod_cuenta").Value
                frmSalarioTerceroRegistro.txtCuentaBanco.Text = .Cells("nom_cuenta").Value

                ' For a tradicional "S" row the Banconiif pair is filled from the same pick.
                If .Cells("tradicional").Value = "S" Then
                    frmSalarioTerceroRegistro.txtCodigoBanconiif.Text = .Cells("cod_cuenta_niif").Value
                    frmSalarioTerceroRegistro.txtCuentaBanconiif.Text = .Cells("nom_cuenta_niif").Value

                End If

                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub
    ''' <summary>
    ''' NIIF-only debit sender for frmSalarioTerceroRegistro, reached only from
    ''' btnSeleccionar_Click. The local DebitoCausacion pair is not touched.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Debito_Causacion_Salario_niif()
        With dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)
            If .Cells("rec_movimiento").Value = "S" Then

                frmSalarioTerceroRegistro.txtCodigoDebitoCausacionniif.Text = .Cells("cod_cuenta_niif").Value
                frmSalarioTerceroRegistro.txtCuentaDebitoCausacionniif.Text = .Cells("nom_cuenta_niif").Value


                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub

    ''' <summary>
    ''' NIIF-only credit sender for frmSalarioTerceroRegistro. Like the debit one, it is reached
    ''' only through the Seleccionar button.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Credito_Causacion_Salario_niif()
        With dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)
            If .Cells("rec_movimiento").Value = "S" Then


                frmSalarioTerceroRegistro.txtCodigoCreditoCausacionniif.Text = .Cells("cod_cuenta_niif").Value
                frmSalarioTerceroRegistro.txtCuentaCreditoCausacionniif.Text = .Cells("nom_cuenta_niif").Value


                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub
    ''' <summary>
    ''' Reached only through btnSeleccionar_Click, because the double-click dispatch has no key for
    ''' it.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Banco_Salario_niif()
        With dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)
            If .Cells("rec_movimiento").Value = "S" Then


                ' Writes txtCodigoBanconiif and txtCuentaBanconiif. The local Banco pair of
                ' frmSalarioTerceroRegistro stays unchanged.
                frmSalarioTerceroRegistro.txtCodigoBanconiif.Text = .Cells("cod_cuenta_niif").Value
                frmSalarioTerceroRegistro.txtCuentaBanconiif.Text = .Cells("nom_cuenta_niif").Value


                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub
    ''' <summary>
    ''' Debit sender for frmBonificacionRegistro. g_strEnviar must hold "Codigo Debito Causacion
    ''' Bonificacion", in any case, for either dispatch list to reach it.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Debito_Causacion_Bonificicacion()

        With dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)
            If .Cells("rec_movimiento").Value = "S" Then

                frmBonificacionRegistro.txtCodigoDebitoCausacion.Text = .Cells("cod_cuenta").Value
                frmBonificacionRegistro.txtCuentaDebitoCausacion.Text = .Cells("nom_cuenta").Value

                ' For tradicional "S" rows the NIIF debit pair is set together with the local one.
                ' Otherwise only the local pair changes.
                If .Cells("tradicional").Value = "S" Then
                    frmBonificacionRegistro.txtCodigoDebitoCausacionniif.Text = .Cells("cod_cuenta_niif").Value
                    frmBonificacionRegistro.txtCuentaDebitoCausacionniif.Text = .Cells("nom_cuenta_niif").Value

                End If

                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub

    ''' <summary>
    ''' Credit sender for frmBonificacionRegistro, reached from both dispatch lists under the key
    ''' "Codigo Credito Causacion Bonificacion".
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Credito_Causacion_Bonificicacion()
        With dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)
            If .Cells("rec_movimiento").Value = "S" Then

                frmBonificacionRegistro.txtCodigoCreditoCausacion.Text = .Cells("cod_cuenta").Value
                frmBonificacionRegistro.txtCuentaCreditoCausacion.Text = .Cells("nom_cuenta").Value

                If .Cells("tradicional").Value = "S" Then
                    frmBonificacionRegistro.txtCodigoCreditoCausacionniif.Text = .Cells("cod_cuenta_niif").Value
                    frmBonificacionRegistro.txtCuentaCreditoCausacionniif.Text = .Cells("nom_cuenta_niif").Value

                End If

                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub
    ''' <summary>
    ''' NIIF-only debit sender for frmBonificacionRegistro. It is reached only from
    ''' btnSeleccionar_Click and writes no local field.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Debito_Causacion_Bonificicacion_niif()
        With dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)
            If .Cells("rec_movimiento").Value = "S" Then


                frmBonificacionRegistro.txtCodigoDebitoCausacionniif.Text = .Cells("cod_cuenta_niif").Value
                frmBonificacionRegistro.txtCuentaDebitoCausacionniif.Text = .Cells("nom_cuenta_niif").Value


                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub
    ''' <summary>
    ''' NIIF-only credit sender for frmBonificacionRegistro, button-only like its debit twin.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Credito_Causacion_Bonificicacion_niif()
        With dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)
            If .Cells("rec_movimiento").Value = "S" Then


                frmBonificacionRegistro.txtCodigoCreditoCausacionniif.Text = .Cells("cod_cuenta_niif").Value
                frmBonificacionRegistro.txtCuentaCreditoCausacionniif.Text = .Cells("nom_cuenta_niif").Value


                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub
    ''' <summary>
    ''' Writes only the local pair. frmAportePatronalSaludRegistro gets no NIIF copy from here,
    ''' whatever tradicional holds.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Debito_Causacion_Aporte_Patronal_Salud()
        With dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)
            If .Cells("rec_movimiento").Value = "S" Then

                ' Only the local DebitoCausacion pair is written. The form's DebitoCausacionniif
                ' pair is filled only through the separate niif key, which the Seleccionar button
                ' handles and the double-click does not.
                frmAportePatronalSaludRegistro.txtCodigoDebitoCausacion.Text = .Cells("cod_cuenta").Value
                frmAportePatronalSaludRegistro.txtCuentaDebitoCausacion.Text = .Cells("nom_cuenta").Value
                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub
    ''' <summary>
    ''' Credit sender for frmAportePatronalSaludRegistro, local pair only. To set the NIIF credit
    ''' account, the caller must use the niif key and the Seleccionar button.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Credito_Causacion_Aporte_Patronal_Salud()
        With dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)
            If .Cells("rec_movimiento").Value = "S" Then

                ' Even when tradicional is "S", nothing goes to CreditoCausacionniif from here.
                frmAportePatronalSaludRegistro.txtCodigoCreditoCausacion.Text = .Cells("cod_cuenta").Value
                frmAportePatronalSaludRegistro.txtCuentaCreditoCausacion.Text = .Cells("nom_cuenta").Value
                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub
    ''' <summary>
    ''' Local pair only, like the other Aporte Patronal Salud senders. No NIIF copy is made.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Banco_Pago_Aporte_Patronal_Salud()
        With dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)
            If .Cells("rec_movimiento").Value = "S" Then

                ' Writes the BancoPago pair. BancoPagoniif of frmAportePatronalSaludRegistro is
                ' set only by the matching niif sender.
                frmAportePatronalSaludRegistro.txtCodigoBancoPago.Text = .Cells("cod_cuenta").Value
                frmAportePatronalSaludRegistro.txtCuentaBancoPago.Text = .Cells("nom_cuenta").Value

                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub
    ''' <summary>
    ''' NIIF-only debit sender for frmAportePatronalSaludRegistro. No local Salud sender copies NIIF
    ''' values, so in this class this is the only path to that form's DebitoCausacionniif pair, and
    ''' it is button-only.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Debito_Causacion_Aporte_Patronal_Salud_niif()
        With dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)
            If .Cells("rec_movimiento").Value = "S" Then
                frmAportePatronalSaludRegistro.txtCodigoDebitoCausacionniif.Text = .Cells("cod_cuenta_niif").Value
                frmAportePatronalSaludRegistro.txtCuentaDebitoCausacionniif.Text = .Cells("nom_cuenta_niif").Value
                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub
    ''' <summary>
    ''' NIIF-only credit sender for frmAportePatronalSaludRegistro. It is the only code here that
    ''' writes CreditoCausacionniif on that form, and it is reached only from btnSeleccionar_Click.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Credito_Causacion_Aporte_Patronal_Salud_niif()
        With dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)
            If .Cells("rec_movimiento").Value = "S" Then
                frmAportePatronalSaludRegistro.txtCodigoCreditoCausacionniif.Text = .Cells("cod_cuenta_niif").Value
                frmAportePatronalSaludRegistro.txtCuentaCreditoCausacionniif.Text = .Cells("nom_cuenta_niif").Value
                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub
    ''' <summary>
    ''' NIIF-only Banco Pago sender for frmAportePatronalSaludRegistro. It is the only writer of
    ''' BancoPagoniif on that form in this class, and only the Seleccionar button reaches it.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Banco_Pago_Aporte_Patronal_Salud_niif()
        With dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)
            If .Cells("rec_movimiento").Value = "S" Then
                frmAportePatronalSaludRegistro.txtCodigoBancoPagoniif.Text = .Cells("cod_cuenta_niif").Value
                frmAportePatronalSaludRegistro.txtCuentaBancoPagoniif.Text = .Cells("nom_cuenta_niif").Value
                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub
    ''' <summary>
    ''' Debit sender for frmAportePatronalPensionRegistro. Unlike the Salud senders, it copies the
    ''' NIIF pair when tradicional is "S". Both dispatch lists reach it.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Debito_Causacion_Aporte_Patronal_Pension()
        With dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)
            If .Cells("rec_movimiento").Value = "S" Then

                frmAportePatronalPensionRegistro.txtCodigoDebitoCausacion.Text = .Cells("cod_cuenta").Value
                frmAportePatronalPensionRegistro.txtCuentaDebitoCausacion.Text = .Cells("nom_cuenta").Value
                ' If tradicional is anything but "S", DebitoCausacionniif keeps its previous
                ' contents, which may belong to an earlier pick.
                If .Cells("tradicional").Value = "S" Then
                    frmAportePatronalPensionRegistro.txtCodigoDebitoCausacionniif.Text = .Cells("cod_cuenta_niif").Value
                    frmAportePatronalPensionRegistro.txtCuentaDebitoCausacionniif.Text = .Cells("nom_cuenta_niif").Value
                End If

                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub
    ''' <summary>
    ''' NIIF-only debit sender for frmAportePatronalPensionRegistro, reached only from
    ''' btnSeleccionar_Click.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Debito_Causacion_Aporte_Patronal_Pension_niif()
        With dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)
            If .Cells("rec_movimiento").Value = "S" Then

                frmAportePatronalPensionRegistro.txtCodigoDebitoCausacionniif.Text = .Cells("cod_cuenta_niif").Value
                frmAportePatronalPensionRegistro.txtCuentaDebitoCausacionniif.Text = .Cells("nom_cuenta_niif").Value

                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub
    ''' <summary>
    ''' Credit sender for frmAportePatronalPensionRegistro, with the NIIF copy under the same
    ''' tradicional test. Both dispatch lists reach it.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Credito_Causacion_Aporte_Patronal_Pension()
        With dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)
            If .Cells("rec_movimiento").Value = "S" Then

                frmAportePatronalPensionRegistro.txtCodigoCreditoCausacion.Text = .Cells("cod_cuenta").Value
                frmAportePatronalPensionRegistro.txtCuentaCreditoCausacion.Text = .Cells("nom_cuenta").Value
                If .Cells("tradicional").Value = "S" Then
                    frmAportePatronalPensionRegistro.txtCodigoCreditoCausacionniif.Text = .Cells("cod_cuenta_niif").Value
                    frmAportePatronalPensionRegistro.txtCuentaCreditoCausacionniif.Text = .Cells("nom_cuenta_niif").Value

                End If

                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub
    ''' <summary>
    ''' NIIF-only credit sender for the Pension form. It is button-only and writes no local field.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Credito_Causacion_Aporte_Patronal_Pension_niif()
        With dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)
            If .Cells("rec_movimiento").Value = "S" Then

                frmAportePatronalPensionRegistro.txtCodigoCreditoCausacionniif.Text = .Cells("cod_cuenta_niif").Value
                frmAportePatronalPensionRegistro.txtCuentaCreditoCausacionniif.Text = .Cells("nom_cuenta_niif").Value

                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub
    ''' <summary>
    ''' Banco Pago sender for frmAportePatronalPensionRegistro. The key is "Codigo Cuenta Banco Pago
    ''' Aporte Patronal Pension", and both lists handle it.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Banco_Pago_Aporte_Patronal_Pension()
        With dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)
            If .Cells("rec_movimiento").Value = "S" Then

                frmAportePatronalPensionRegistro.txtCodigoBancoPago.Text = .Cells("cod_cuenta").Value
                frmAportePatronalPensionRegistro.txtCuentaBancoPago.Text = .Cells("nom_cuenta").Value
                ' For tradicional "S" rows BancoPagoniif is filled from the same pick. Otherwise
                ' the local BancoPago pair changes alone.
                If .Cells("tradicional").Value = "S" Then
                    frmAportePatronalPensionRegistro.txtCodigoBancoPagoniif.Text = .Cells("cod_cuenta_niif").Value
                    frmAportePatronalPensionRegistro.txtCuentaBancoPagoniif.Text = .Cells("nom_cuenta_niif").Value

                End If

                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub
    ''' <summary>
    ''' NIIF-only Banco Pago sender for the Pension form, reached only from btnSeleccionar_Click.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Banco_Pago_Aporte_Patronal_Pension_niif()
        With dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)
            If .Cells("rec_movimiento").Value = "S" Then

                frmAportePatronalPensionRegistro.txtCodigoBancoPagoniif.Text = .Cells("cod_cuenta_niif").Value
                frmAportePatronalPensionRegistro.txtCuentaBancoPagoniif.Text = .Cells("nom_cuenta_niif").Value

                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub
    ''' <summary>
    ''' Debit sender for frmAportePatronalRiegosRegistro, reached under the key ending in "Aporte
    ''' Patronal Riesgos". It copies the NIIF pair for tradicional "S" rows.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Debito_Causacion_Aporte_Patronal_Riesgos()
        With dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)
            If .Cells("rec_movimiento").Value = "S" Then

                frmAportePatronalRiegosRegistro.txtCodigoDebitoCausacion.Text = .Cells("cod_cuenta").Value
                frmAportePatronalRiegosRegistro.txtCuentaDebitoCausacion.Text = .Cells("nom_cuenta").Value
                ' The same tradicional test as in the Pension senders decides whether
                ' DebitoCausacionniif changes.
                If .Cells("tradicional").Value = "S" Then
                    frmAportePatronalRiegosRegistro.txtCodigoDebitoCausacionniif.Text = .Cells("cod_cuenta_niif").Value
                    frmAportePatronalRiegosRegistro.txtCuentaDebitoCausacionniif.Text = .Cells("nom_cuenta_niif").Value
                End If

                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub
    ''' <summary>
    ''' NIIF-only debit sender for frmAportePatronalRiegosRegistro, button-only.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Debito_Causacion_Aporte_Patronal_Riesgos_niif()
        With dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)
            If .Cells("rec_movimiento").Value = "S" Then

                frmAportePatronalRiegosRegistro.txtCodigoDebitoCausacionniif.Text = .Cells("cod_cuenta_niif").Value
                frmAportePatronalRiegosRegistro.txtCuentaDebitoCausacionniif.Text = .Cells("nom_cuenta_niif").Value


                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub
    ''' <summary>
    ''' Credit sender for frmAportePatronalRiegosRegistro, local pair plus the NIIF pair for
    ''' tradicional "S" rows. Both dispatch lists reach it.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Credito_Causacion_Aporte_Patronal_Riesgos()
        With dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)
            If .Cells("rec_movimiento").Value = "S" Then

                frmAportePatronalRiegosRegistro.txtCodigoCreditoCausacion.Text = .Cells("cod_cuenta").Value
                frmAportePatronalRiegosRegistro.txtCuentaCreditoCausacion.Text = .Cells("nom_cuenta").Value
                If .Cells("tradicional").Value = "S" Then
                    frmAportePatronalRiegosRegistro.txtCodigoCreditoCausacionniif.Text = .Cells("cod_cuenta_niif").Value
                    frmAportePatronalRiegosRegistro.txtCuentaCreditoCausacionniif.Text = .Cells("nom_cuenta_niif").Value

                End If

                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub
    ''' <summary>
    ''' NIIF-only credit sender for the Riesgos form, reached only from btnSeleccionar_Click.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Credito_Causacion_Aporte_Patronal_Riesgos_niif()
        With dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)
            If .Cells("rec_movimiento").Value = "S" Then

                frmAportePatronalRiegosRegistro.txtCodigoCreditoCausacionniif.Text = .Cells("cod_cuenta_niif").Value
                frmAportePatronalRiegosRegistro.txtCuentaCreditoCausacionniif.Text = .Cells("nom_cuenta_niif").Value

                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub
    ''' <summary>
    ''' Banco Pago sender for frmAportePatronalRiegosRegistro, with the conditional NIIF copy. Both
    ''' dispatch lists reach it.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Banco_Pago_Aporte_Patronal_Riesgos()
        With dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)
            If .Cells("rec_movimiento").Value = "S" Then

                frmAportePatronalRiegosRegistro.txtCodigoBancoPago.Text = .Cells("cod_cuenta").Value
                frmAportePatronalRiegosRegistro.txtCuentaBancoPago.Text = .Cells("nom_cuenta").Value
                If .Cells("tradicional").Value = "S" Then
                    frmAportePatronalRiegosRegistro.txtCodigoBancoPagoniif.Text = .Cells("cod_cuenta_niif").Value
                    frmAportePatronalRiegosRegistro.txtCuentaBancoPagoniif.Text = .Cells("nom_cuenta_niif").Value

                End If

                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub
    ''' <summary>
    ''' NIIF-only Banco Pago sender for the Riesgos form. Only the Seleccionar button reaches it.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Banco_Pago_Aporte_Patronal_Riesgos_niif()
        With dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)
            If .Cells("rec_movimiento").Value = "S" Then

                frmAportePatronalRiegosRegistro.txtCodigoBancoPagoniif.Text = .Cells("cod_cuenta_niif").Value
                frmAportePatronalRiegosRegistro.txtCuentaBancoPagoniif.Text = .Cells("nom_cuenta_niif").Value


                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub
    ''' <summary>
    ''' Debit sender for frmAporteParafiscalRegistro. It copies the NIIF pair for tradicional "S"
    ''' rows and is reached from both dispatch lists.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Debito_Causacion_Aporte_Parafiscal()
        With dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)
            If .Cells("rec_movimiento").Value = "S" Then

                frmAporteParafiscalRegistro.txtCodigoDebitoCausacion.Text = .Cells("cod_cuenta").Value
                frmAporteParafiscalRegistro.txtCuentaDebitoCausacion.Text = .Cells("nom_cuenta").Value

                If .Cells("tradicional").Value = "S" Then
                    frmAporteParafiscalRegistro.txtCodigoDebitoCausacionniif.Text = .Cells("cod_cuenta_niif").Value
                    frmAporteParafiscalRegistro.txtCuentaDebitoCausacionniif.Text = .Cells("nom_cuenta_niif").Value

                End If
                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub
    ''' <summary>
    ''' NIIF-only debit sender for frmAporteParafiscalRegistro, button-only.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Debito_Causacion_Aporte_Parafiscal_niif()
        With dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)
            If .Cells("rec_movimiento").Value = "S" Then

                frmAporteParafiscalRegistro.txtCodigoDebitoCausacionniif.Text = .Cells("cod_cuenta_niif").Value
                frmAporteParafiscalRegistro.txtCuentaDebitoCausacionniif.Text = .Cells("nom_cuenta_niif").Value


                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub
    ''' <summary>
    ''' Credit sender for frmAporteParafiscalRegistro, with the same conditional NIIF copy. Both
    ''' dispatch lists reach it.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Credito_Causacion_Aporte_Parafiscal()
        With dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)
            If .Cells("rec_movimiento").Value = "S" Then

                frmAporteParafiscalRegistro.txtCodigoCreditoCausacion.Text = .Cells("cod_cuenta").Value
                frmAporteParafiscalRegistro.txtCuentaCreditoCausacion.Text = .Cells("nom_cuenta").Value

                If .Cells("tradicional").Value = "S" Then
                    frmAporteParafiscalRegistro.txtCodigoCreditoCausacionniif.Text = .Cells("cod_cuenta_niif").Value
                    frmAporteParafiscalRegistro.txtCuentaCreditoCausacionniif.Text = .Cells("nom_cuenta_niif").Value


                End If
                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub
    ''' <summary>
    ''' NIIF-only credit sender for the Parafiscal form, reached only from btnSeleccionar_Click.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Credito_Causacion_Aporte_Parafiscal_niif()
        With dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)
            If .Cells("rec_movimiento").Value = "S" Then

                frmAporteParafiscalRegistro.txtCodigoCreditoCausacionniif.Text = .Cells("cod_cuenta_niif").Value
                frmAporteParafiscalRegistro.txtCuentaCreditoCausacionniif.Text = .Cells("nom_cuenta_niif").Value

                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub
    ''' <summary>
    ''' Debit sender for frmIncentivoRegistro. It fills the local pair and, for tradicional "S"
    ''' rows, the DebitoCausacionniif pair.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Debito_Causacion_Incentivo()
        With dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)
            If .Cells("rec_movimiento").Value = "S" Then

                frmIncentivoRegistro.txtCodigoDebitoCausacion.Text = .Cells("cod_cuenta").Value
                frmIncentivoRegistro.txtCuentaDebitoCausacion.Text = .Cells("nom_cuenta").Value

                If .Cells("tradicional").Value = "S" Then
                    frmIncentivoRegistro.txtCodigoDebitoCausacionniif.Text = .Cells("cod_cuenta_niif").Value
                    frmIncentivoRegistro.txtCuentaDebitoCausacionniif.Text = .Cells("nom_cuenta_niif").Value


                End If
                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With

    End Sub
    ''' <summary>
    ''' Credit sender for frmIncentivoRegistro. Both dispatch lists reach it.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Credito_Causacion_Incentivo()
        With dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)
            If .Cells("rec_movimiento").Value = "S" Then

                frmIncentivoRegistro.txtCodigoCreditoCausacion.Text = .Cells("cod_cuenta").Value
                frmIncentivoRegistro.txtCuentaCreditoCausacion.Text = .Cells("nom_cuenta").Value

                If .Cells("tradicional").Value = "S" Then
                    frmIncentivoRegistro.txtCodigoCreditoCausacionniif.Text = .Cells("cod_cuenta_niif").Value
                    frmIncentivoRegistro.txtCuentaCreditoCausacionniif.Text = .Cells("nom_cuenta_niif").Value


                End If
                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With

    End Sub
    ''' <summary>
    ''' NIIF-only debit sender for frmIncentivoRegistro. A double-click with this key does nothing;
    ''' only the Seleccionar button runs it.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Debito_Causacion_Incentivo_niif()
        With dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)
            If .Cells("rec_movimiento").Value = "S" Then

                frmIncentivoRegistro.txtCodigoDebitoCausacionniif.Text = .Cells("cod_cuenta_niif").Value
                frmIncentivoRegistro.txtCuentaDebitoCausacionniif.Text = .Cells("nom_cuenta_niif").Value


                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With

    End Sub
    ''' <summary>
    ''' NIIF-only credit sender for frmIncentivoRegistro, button-only like the debit one.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Credito_Causacion_Incentivo_niif()
        With dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)
            If .Cells("rec_movimiento").Value = "S" Then


                frmIncentivoRegistro.txtCodigoCreditoCausacionniif.Text = .Cells("cod_cuenta_niif").Value
                frmIncentivoRegistro.txtCuentaCreditoCausacionniif.Text = .Cells("nom_cuenta_niif").Value

                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With

    End Sub
    ''' <summary>
    ''' Local pair only. frmRetroactivoSueldoRegistro gets no NIIF copy, whatever tradicional holds.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Debito_Causacion_Retroactivo()
        With dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)
            If .Cells("rec_movimiento").Value = "S" Then

                ' Debit pair only. No niif sender exists here for frmRetroactivoSueldoRegistro, so
                ' this dialog never writes a NIIF account to that form.
                frmRetroactivoSueldoRegistro.txtCodigoDebitoCausacion.Text = .Cells("cod_cuenta").Value
                frmRetroactivoSueldoRegistro.txtCuentaDebitoCausacion.Text = .Cells("nom_cuenta").Value
                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With

    End Sub
    ''' <summary>
    ''' Local pair only, like the debit sender above.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Credito_Causacion_Retroactivo()
        With dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)
            If .Cells("rec_movimiento").Value = "S" Then

                ' Credit pair only. The key "Codigo credito Causacion Retroactivo" still matches
                ' because both sides pass through UCase.
                frmRetroactivoSueldoRegistro.txtCodigoCreditoCausacion.Text = .Cells("cod_cuenta").Value
                frmRetroactivoSueldoRegistro.txtCuentaCreditoCausacion.Text = .Cells("nom_cuenta").Value
                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With

    End Sub
    ''' <summary>
    ''' The key "Codigo Cuenta Operador Planilla" leads here. The sender fills the Banco pair of
    ''' frmOperadorPlanillaIntegradaRegistro and, for tradicional "S" rows, its Banconiif pair.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Operador_Planilla_Integrada()
        With dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)
            If .Cells("rec_movimiento").Value = "S" Then

                frmOperadorPlanillaIntegradaRegistro.txtCodigoBanco.Text = .Cells("cod_cuenta").Value
                frmOperadorPlanillaIntegradaRegistro.txtCuentaBanco.Text = .Cells("nom_cuenta").Value
                If .Cells("tradicional").Value = "S" Then
                    frmOperadorPlanillaIntegradaRegistro.txtCodigoBanconiif.Text = .Cells("cod_cuenta_niif").Value
                    frmOperadorPlanillaIntegradaRegistro.txtCuentaBanconiif.Text = .Cells("nom_cuenta_niif").Value

                End If

                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With

    End Sub
    ''' <summary>
    ''' NIIF-only Banco sender for frmOperadorPlanillaIntegradaRegistro, reached only from
    ''' btnSeleccionar_Click.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Operador_Planilla_Integrada_niif()
        With dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)
            If .Cells("rec_movimiento").Value = "S" Then

                frmOperadorPlanillaIntegradaRegistro.txtCodigoBanconiif.Text = .Cells("cod_cuenta_niif").Value
                frmOperadorPlanillaIntegradaRegistro.txtCuentaBanconiif.Text = .Cells("nom_cuenta_niif").Value


                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With

    End Sub
    ''' <summary>
    ''' Banco Pago sender for frmAporteParafiscalRegistro. It stands apart from the other Parafiscal
    ''' senders in the file, which has no effect: dispatch is by key, not by position.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Banco_Pago_Aporte_Parafiscal()
        With dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)
            If .Cells("rec_movimiento").Value = "S" Then

                frmAporteParafiscalRegistro.txtCodigoBancoPago.Text = .Cells("cod_cuenta").Value
                frmAporteParafiscalRegistro.txtCuentaBancoPago.Text = .Cells("nom_cuenta").Value
                If .Cells("tradicional").Value = "S" Then
                    frmAporteParafiscalRegistro.txtCodigoBancoPagoniif.Text = .Cells("cod_cuenta_niif").Value
                    frmAporteParafiscalRegistro.txtCuentaBancoPagoniif.Text = .Cells("nom_cuenta_niif").Value
                End If

                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With

    End Sub
    ''' <summary>
    ''' NIIF-only Banco Pago sender for the Parafiscal form. Only the Seleccionar button reaches it.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Banco_Pago_Aporte_Parafiscal_niif()
        With dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)
            If .Cells("rec_movimiento").Value = "S" Then


                frmAporteParafiscalRegistro.txtCodigoBancoPagoniif.Text = .Cells("cod_cuenta_niif").Value
                frmAporteParafiscalRegistro.txtCuentaBancoPagoniif.Text = .Cells("nom_cuenta_niif").Value

                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With

    End Sub
    ''' <summary>
    ''' Debit sender for frmAporteCesantiasRegistro, reached under "Codigo Debito Causacion aporte
    ''' Cesantias". It copies the NIIF pair for tradicional "S" rows.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Debito_Causacion_Cesantias()
        With dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)
            If .Cells("rec_movimiento").Value = "S" Then

                frmAporteCesantiasRegistro.txtCodigoDebitoCausacion.Text = .Cells("cod_cuenta").Value
                frmAporteCesantiasRegistro.txtCuentaDebitoCausacion.Text = .Cells("nom_cuenta").Value

                If .Cells("tradicional").Value = "S" Then
                    frmAporteCesantiasRegistro.txtCodigoDebitoCausacionniif.Text = .Cells("cod_cuenta_niif").Value
                    frmAporteCesantiasRegistro.txtCuentaDebitoCausacionniif.Text = .Cells("nom_cuenta_niif").Value
                End If
                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub
    ''' <summary>
    ''' NIIF-only debit sender for frmAporteCesantiasRegistro, button-only.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Debito_Causacion_Cesantias_niif()
        With dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)
            If .Cells("rec_movimiento").Value = "S" Then

                frmAporteCesantiasRegistro.txtCodigoDebitoCausacionniif.Text = .Cells("cod_cuenta_niif").Value
                frmAporteCesantiasRegistro.txtCuentaDebitoCausacionniif.Text = .Cells("nom_cuenta_niif").Value

                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub
    ''' <summary>
    ''' Debit sender for frmprimaserviciosregistro, keyed "Codigo Debito Causacion aporte
    ''' primaservicios". It copies the NIIF pair when tradicional is "S".
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Debito_Causacion_primaservicios()
        With dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)
            If .Cells("rec_movimiento").Value = "S" Then

                frmprimaserviciosregistro.txtCodigoDebitoCausacion.Text = .Cells("cod_cuenta").Value
                frmprimaserviciosregistro.txtCuentaDebitoCausacion.Text = .Cells("nom_cuenta").Value

                If .Cells("tradicional").Value = "S" Then
                    frmprimaserviciosregistro.txtCodigoDebitoCausacionniif.Text = .Cells("cod_cuenta_niif").Value
                    frmprimaserviciosregistro.txtCuentaDebitoCausacionniif.Text = .Cells("nom_cuenta_niif").Value
                End If
                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub
    ''' <summary>
    ''' Credit sender for frmprimaserviciosregistro. Both dispatch lists reach it.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Credito_Causacion_primaservicios()
        With dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)
            If .Cells("rec_movimiento").Value = "S" Then

                frmprimaserviciosregistro.txtCodigoCreditoCausacion.Text = .Cells("cod_cuenta").Value
                frmprimaserviciosregistro.txtCuentaCreditoCausacion.Text = .Cells("nom_cuenta").Value

                If .Cells("tradicional").Value = "S" Then
                    frmprimaserviciosregistro.txtCodigoCreditoCausacionniif.Text = .Cells("cod_cuenta_niif").Value
                    frmprimaserviciosregistro.txtCuentaCreditoCausacionniif.Text = .Cells("nom_cuenta_niif").Value
                End If
                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub
    ''' <summary>
    ''' NIIF-only debit sender for frmprimaserviciosregistro, reached only from
    ''' btnSeleccionar_Click.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Debito_Causacion_primaservicios_niif()
        With dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)
            If .Cells("rec_movimiento").Value = "S" Then

                frmprimaserviciosregistro.txtCodigoDebitoCausacionniif.Text = .Cells("cod_cuenta_niif").Value
                frmprimaserviciosregistro.txtCuentaDebitoCausacionniif.Text = .Cells("nom_cuenta_niif").Value

                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub
    ''' <summary>
    ''' NIIF-only credit sender for frmprimaserviciosregistro, also button-only.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Credito_Causacion_primaservicios_niif()
        With dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)
            If .Cells("rec_movimiento").Value = "S" Then

                frmprimaserviciosregistro.txtCodigoCreditoCausacionniif.Text = .Cells("cod_cuenta_niif").Value
                frmprimaserviciosregistro.txtCuentaCreditoCausacionniif.Text = .Cells("nom_cuenta_niif").Value

                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub
    ''' <summary>
    ''' Credit sender for frmAporteCesantiasRegistro, with the same conditional NIIF copy as the
    ''' debit one. Both dispatch lists reach it.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Credito_Causacion_Cesantias()
        With dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)
            If .Cells("rec_movimiento").Value = "S" Then

                frmAporteCesantiasRegistro.txtCodigoCreditoCausacion.Text = .Cells("cod_cuenta").Value
                frmAporteCesantiasRegistro.txtCuentaCreditoCausacion.Text = .Cells("nom_cuenta").Value

                If .Cells("tradicional").Value = "S" Then
                    frmAporteCesantiasRegistro.txtCodigoCreditoCausacionniif.Text = .Cells("cod_cuenta_niif").Value
                    frmAporteCesantiasRegistro.txtCuentaCreditoCausacionniif.Text = .Cells("nom_cuenta_niif").Value
                End If
                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub
    ''' <summary>
    ''' NIIF-only credit sender for the Cesantias form, reached only from btnSeleccionar_Click.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Credito_Causacion_Cesantias_niif()
        With dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)
            If .Cells("rec_movimiento").Value = "S" Then

                frmAporteCesantiasRegistro.txtCodigoCreditoCausacionniif.Text = .Cells("cod_cuenta_niif").Value
                frmAporteCesantiasRegistro.txtCuentaCreditoCausacionniif.Text = .Cells("nom_cuenta_niif").Value

                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub
    ''' <summary>
    ''' Banco Pago sender for frmAporteCesantiasRegistro. It is reached under the key "Codigo Cuenta
    ''' Banco Pago Aporte Cesantias", whose spelling is what g_strEnviar must match.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Banco_Pago_Aporte_Cesatias()
        With dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)
            If .Cells("rec_movimiento").Value = "S" Then

                frmAporteCesantiasRegistro.txtCodigoBancoPago.Text = .Cells("cod_cuenta").Value
                frmAporteCesantiasRegistro.txtCuentaBancoPago.Text = .Cells("nom_cuenta").Value

                If .Cells("tradicional").Value = "S" Then
                    frmAporteCesantiasRegistro.txtCodigoBancoPagoniif.Text = .Cells("cod_cuenta_niif").Value
                    frmAporteCesantiasRegistro.txtCuentaBancoPagoniif.Text = .Cells("nom_cuenta_niif").Value
                End If
                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub
    ''' <summary>
    ''' NIIF-only Banco Pago sender for the Cesantias form. Only the Seleccionar button reaches it.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Banco_Pago_Aporte_Cesatias_niif()
        With dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)
            If .Cells("rec_movimiento").Value = "S" Then

                frmAporteCesantiasRegistro.txtCodigoBancoPagoniif.Text = .Cells("cod_cuenta_niif").Value
                frmAporteCesantiasRegistro.txtCuentaBancoPagoniif.Text = .Cells("nom_cuenta_niif").Value

                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub
    ''' <summary>
    ''' Debit sender for frmvacacionesregistro. It fills the local pair and, for tradicional "S"
    ''' rows, the niif pair. Both dispatch lists reach it.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Debito_Causacion_vacaciones()
        With dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)
            If .Cells("rec_movimiento").Value = "S" Then

                frmvacacionesregistro.txtCodigoDebitoCausacion.Text = .Cells("cod_cuenta").Value
                frmvacacionesregistro.txtCuentaDebitoCausacion.Text = .Cells("nom_cuenta").Value

                If .Cells("tradicional").Value = "S" Then
                    frmvacacionesregistro.txtCodigoDebitoCausacionniif.Text = .Cells("cod_cuenta_niif").Value
                    frmvacacionesregistro.txtCuentaDebitoCausacionniif.Text = .Cells("nom_cuenta_niif").Value
                End If
                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub
    ''' <summary>
    ''' Credit sender for frmvacacionesregistro, same rules as the debit one.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Credito_Causacion_vacaciones()
        With dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)
            If .Cells("rec_movimiento").Value = "S" Then

                frmvacacionesregistro.txtCodigoCreditoCausacion.Text = .Cells("cod_cuenta").Value
                frmvacacionesregistro.txtCuentaCreditoCausacion.Text = .Cells("nom_cuenta").Value

                If .Cells("tradicional").Value = "S" Then
                    frmvacacionesregistro.txtCodigoCreditoCausacionniif.Text = .Cells("cod_cuenta_niif").Value
                    frmvacacionesregistro.txtCuentaCreditoCausacionniif.Text = .Cells("nom_cuenta_niif").Value
                End If
                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub
    ''' <summary>
    ''' Reached from both dispatch lists.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Debito_Causacion_vacaciones_niif()
        With dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)
            If .Cells("rec_movimiento").Value = "S" Then

                ' Only the DebitoCausacionniif pair of frmvacacionesregistro changes. Unlike most
                ' NIIF keys, this one also works on double-click.
                frmvacacionesregistro.txtCodigoDebitoCausacionniif.Text = .Cells("cod_cuenta_niif").Value
                frmvacacionesregistro.txtCuentaDebitoCausacionniif.Text = .Cells("nom_cuenta_niif").Value

                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub
    ''' <summary>
    ''' Reached from both dispatch lists.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Credito_Causacion_vacaciones_niif()
        With dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)
            If .Cells("rec_movimiento").Value = "S" Then

                ' Only CreditoCausacionniif is replaced. The local credit pair keeps its value.
                frmvacacionesregistro.txtCodigoCreditoCausacionniif.Text = .Cells("cod_cuenta_niif").Value
                frmvacacionesregistro.txtCuentaCreditoCausacionniif.Text = .Cells("nom_cuenta_niif").Value

                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub
    ''' <summary>
    ''' Debit sender for frmhorasextrasRegistro under the key "Codigo Debito Causacion horasextras".
    ''' The local pair is written first, then the NIIF pair for tradicional "S" rows.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Debito_hora_extra()
        With dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)
            If .Cells("rec_movimiento").Value = "S" Then

                frmhorasextrasRegistro.txtCodigoDebitoCausacion.Text = .Cells("cod_cuenta").Value
                frmhorasextrasRegistro.txtCuentaDebitoCausacion.Text = .Cells("nom_cuenta").Value

                ' Here the NIIF copy comes after the local pair, the reverse of the credit sender
                ' below. A NIIF failure leaves the local debit pair already set.
                If .Cells("tradicional").Value = "S" Then
                    frmhorasextrasRegistro.txtCodigoDebitoCausacionniif.Text = .Cells("cod_cuenta_niif").Value
                    frmhorasextrasRegistro.txtCuentaDebitoCausacionniif.Text = .Cells("nom_cuenta_niif").Value
                End If
                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub
    ''' <summary>
    ''' The NIIF pair is written before the local pair here. If a NIIF value fails to convert,
    ''' neither local field is set.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Credito_hora_extra()
        With dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)
            If .Cells("rec_movimiento").Value = "S" Then

                If .Cells("tradicional").Value = "S" Then
                    frmhorasextrasRegistro.txtCodigoCreditoCausacionniif.Text = .Cells("cod_cuenta_niif").Value
                    frmhorasextrasRegistro.txtCuentaCreditoCausacionniif.Text = .Cells("nom_cuenta_niif").Value
                End If
                ' The local pair is written after the NIIF pair. When nothing fails, the end state
                ' is the same as in the debit sender.
                frmhorasextrasRegistro.txtCodigoCreditoCausacion.Text = .Cells("cod_cuenta").Value
                frmhorasextrasRegistro.txtCuentaCreditoCausacion.Text = .Cells("nom_cuenta").Value
                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub
    ''' <summary>
    ''' Reached only through btnSeleccionar_Click.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Debito_hora_extra_niif()
        With dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)
            If .Cells("rec_movimiento").Value = "S" Then

                ' Only the NIIF debit pair of frmhorasextrasRegistro is written. The local debit
                ' pair is left as it was.
                frmhorasextrasRegistro.txtCodigoDebitoCausacionniif.Text = .Cells("cod_cuenta_niif").Value
                frmhorasextrasRegistro.txtCuentaDebitoCausacionniif.Text = .Cells("nom_cuenta_niif").Value

                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub
    ''' <summary>
    ''' Reached only through btnSeleccionar_Click.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Credito_hora_extra_niif()
        With dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)
            If .Cells("rec_movimiento").Value = "S" Then

                ' Only the NIIF credit pair of frmhorasextrasRegistro is written.
                frmhorasextrasRegistro.txtCodigoCreditoCausacionniif.Text = .Cells("cod_cuenta_niif").Value
                frmhorasextrasRegistro.txtCuentaCreditoCausacionniif.Text = .Cells("nom_cuenta_niif").Value

                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub
    ''' <summary>
    ''' Handled by both dispatch lists. The copy of the NIIF pair depends on tradicional, as in the
    ''' other local senders.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Banco_Pago_Aporte_vacaciones()
        With dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)
            If .Cells("rec_movimiento").Value = "S" Then

                ' Fills BancoPago of frmvacacionesregistro. In the button's list its key is the
                ' last Case, which makes no difference because every key is distinct.
                frmvacacionesregistro.txtCodigoBancoPago.Text = .Cells("cod_cuenta").Value
                frmvacacionesregistro.txtCuentaBancoPago.Text = .Cells("nom_cuenta").Value

                If .Cells("tradicional").Value = "S" Then
                    frmvacacionesregistro.txtCodigoBancoPagoniif.Text = .Cells("cod_cuenta_niif").Value
                    frmvacacionesregistro.txtCuentaBancoPagoniif.Text = .Cells("nom_cuenta_niif").Value
                End If
                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub
    ''' <summary>
    ''' Reached from both dispatch lists.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Banco_Pago_Aporte_vacaciones_niif()
        With dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)
            If .Cells("rec_movimiento").Value = "S" Then

                ' Only BancoPagoniif of frmvacacionesregistro changes. The local BancoPago pair is
                ' left untouched.
                frmvacacionesregistro.txtCodigoBancoPagoniif.Text = .Cells("cod_cuenta_niif").Value
                frmvacacionesregistro.txtCuentaBancoPagoniif.Text = .Cells("nom_cuenta_niif").Value

                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub
    ''' <summary>
    ''' Banco Pago sender for frmprimaserviciosregistro. It copies the NIIF pair for tradicional "S"
    ''' rows, and both dispatch lists reach it.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Banco_Pago_Aporte_primaservicios()
        With dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)
            If .Cells("rec_movimiento").Value = "S" Then

                frmprimaserviciosregistro.txtCodigoBancoPago.Text = .Cells("cod_cuenta").Value
                frmprimaserviciosregistro.txtCuentaBancoPago.Text = .Cells("nom_cuenta").Value

                If .Cells("tradicional").Value = "S" Then
                    frmprimaserviciosregistro.txtCodigoBancoPagoniif.Text = .Cells("cod_cuenta_niif").Value
                    frmprimaserviciosregistro.txtCuentaBancoPagoniif.Text = .Cells("nom_cuenta_niif").Value
                End If
                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub
    ''' <summary>
    ''' Like the other niif senders, this one writes the NIIF pair whatever tradicional holds.
    ''' </summary>
    Private Sub Enviar_Codigo_Cuenta_Banco_Pago_Aporte_primaservicios_niif()
        With dgvCuenta.Rows(dgvCuenta.CurrentRow.Index)
            If .Cells("rec_movimiento").Value = "S" Then
                ' Only BancoPagoniif and its name are written. This sender is reached only from
                ' btnSeleccionar_Click.
                frmprimaserviciosregistro.txtCodigoBancoPagoniif.Text = .Cells("cod_cuenta_niif").Value
                frmprimaserviciosregistro.txtCuentaBancoPagoniif.Text = .Cells("nom_cuenta_niif").Value
                Me.Close()
            Else
                MsgBox("La cuenta no se puede asignar por que no tiene movimiento.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End With
    End Sub
    ''' <summary>
    ''' g_strEnviar chooses which form and which field pair receive the account. UCase is applied to
    ''' both sides, so the match ignores case: "Codigo credito Causacion Retroactivo" matches a
    ''' g_strEnviar of "CODIGO CREDITO CAUSACION RETROACTIVO". Spacing and wording must still match
    ''' exactly. A value that matches no Case sends nothing and leaves the dialog open.
    ''' </summary>
    Private Sub btnSeleccionar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSeleccionar.Click
        ' Errors raised inside a sender are swallowed here, for example an empty grid or a null
        ' cell. Execution resumes after the Select, so the dialog stays open and any fields
        ' already written stay written.
        On Error Resume Next
        ' Keys ending in niif write only the NIIF pair of the target form. The other keys write
        ' the local pair, and most of them also copy the NIIF pair when the row's tradicional is
        ' "S".
        Select Case UCase(g_strEnviar)
            ' UCase(g_strEnviar) is evaluated once and compared with each Case in turn. The first
            ' equal key runs its sender and the rest are skipped.
            Case UCase("Codigo Debito Causacion Auxilio") : Enviar_Codigo_Cuenta_Debito_Causacion_Auxilio()
            Case UCase("Codigo Credito Causacion Auxilio") : Enviar_Codigo_Cuenta_Credito_Causacion_Auxilio()
            ' NIIF keys for frmAuxilioRegistro appear only in this list, so with them the
            ' Seleccionar button is the only way to send.
            Case UCase("Codigo Debito Causacion Auxilio niif") : Enviar_Codigo_Cuenta_Debito_Causacion_Auxilio_niif()
            Case UCase("Codigo Credito Causacion Auxilio niif") : Enviar_Codigo_Cuenta_Credito_Causacion_Auxilio_niif()
            Case UCase("Codigo Cuenta Contable Deduccion") : Enviar_Codigo_Cuenta_Contable_Deduccion()
            Case UCase("Codigo Cuenta Contable Deduccion niif") : Enviar_Codigo_Cuenta_Contable_Deduccion_niif()
            Case UCase("Codigo Cuenta Contable Descuento") : Enviar_Codigo_Cuenta_Contable_Descuento()
            Case UCase("Codigo Cuenta Contable Descuento niif") : Enviar_Codigo_Cuenta_Contable_Descuento_niif()
            Case UCase("Codigo Debito Causacion Salario") : Enviar_Codigo_Cuenta_Debito_Causacion_Salario()
            Case UCase("Codigo Credito Causacion Salario") : Enviar_Codigo_Cuenta_Credito_Causacion_Salario()
            ' Keys are compared as whole strings. "CODIGO BANCO SALARIO" and "CODIGO BANCO SALARIO
            ' NIIF" never match each other, and a trailing space in g_strEnviar makes no Case
            ' match at all.
            Case UCase("Codigo Banco Salario") : Enviar_Codigo_Cuenta_Banco_Salario()

            Case UCase("Codigo Debito Causacion Salario niif") : Enviar_Codigo_Cuenta_Debito_Causacion_Salario_niif()
            Case UCase("Codigo Credito Causacion Salario niif") : Enviar_Codigo_Cuenta_Credito_Causacion_Salario_niif()
            Case UCase("Codigo Banco Salario niif") : Enviar_Codigo_Cuenta_Banco_Salario_niif()
            Case UCase("Codigo Debito Causacion Bonificacion") : Enviar_Codigo_Cuenta_Debito_Causacion_Bonificicacion()
            Case UCase("Codigo Credito Causacion Bonificacion") : Enviar_Codigo_Cuenta_Credito_Causacion_Bonificicacion()
            Case UCase("Codigo Debito Causacion Bonificacion niif") : Enviar_Codigo_Cuenta_Debito_Causacion_Bonificicacion_niif()
            Case UCase("Codigo Credito Causacion Bonificacion niif") : Enviar_Codigo_Cuenta_Credito_Causacion_Bonificicacion_niif()
            ' The three Salud local keys send only local pairs. The Salud niif keys just below are
            ' the only way to fill that form's NIIF fields.
            Case UCase("Codigo Debito Causacion Aporte Patronal Salud") : Enviar_Codigo_Cuenta_Debito_Causacion_Aporte_Patronal_Salud()
            Case UCase("Codigo Credito Causacion Aporte Patronal Salud") : Enviar_Codigo_Cuenta_Credito_Causacion_Aporte_Patronal_Salud()
            Case UCase("Codigo Cuenta Banco Pago Aporte Patronal Salud") : Enviar_Codigo_Cuenta_Banco_Pago_Aporte_Patronal_Salud()
            Case UCase("Codigo Debito Causacion Aporte Patronal Salud niif") : Enviar_Codigo_Cuenta_Debito_Causacion_Aporte_Patronal_Salud_niif()
            Case UCase("Codigo Credito Causacion Aporte Patronal Salud niif") : Enviar_Codigo_Cuenta_Credito_Causacion_Aporte_Patronal_Salud_niif()
            Case UCase("Codigo Cuenta Banco Pago Aporte Patronal Salud niif") : Enviar_Codigo_Cuenta_Banco_Pago_Aporte_Patronal_Salud_niif()
            Case UCase("Codigo Debito Causacion Aporte Patronal Pension") : Enviar_Codigo_Cuenta_Debito_Causacion_Aporte_Patronal_Pension()

            Case UCase("Codigo Credito Causacion Aporte Patronal Pension") : Enviar_Codigo_Cuenta_Credito_Causacion_Aporte_Patronal_Pension()
            Case UCase("Codigo Cuenta Banco Pago Aporte Patronal Pension") : Enviar_Codigo_Cuenta_Banco_Pago_Aporte_Patronal_Pension()
            Case UCase("Codigo Debito Causacion Aporte Patronal Pension niif") : Enviar_Codigo_Cuenta_Debito_Causacion_Aporte_Patronal_Pension_niif()
            Case UCase("Codigo Credito Causacion Aporte Patronal Pension niif") : Enviar_Codigo_Cuenta_Credito_Causacion_Aporte_Patronal_Pension_niif()
            Case UCase("Codigo Cuenta Banco Pago Aporte Patronal Pension niif") : Enviar_Codigo_Cuenta_Banco_Pago_Aporte_Patronal_Pension_niif()
            Case UCase("Codigo Debito Causacion Aporte Patronal Riesgos") : Enviar_Codigo_Cuenta_Debito_Causacion_Aporte_Patronal_Riesgos()


            Case UCase("Codigo Credito Causacion Aporte Patronal Riesgos") : Enviar_Codigo_Cuenta_Credito_Causacion_Aporte_Patronal_Riesgos()
            Case UCase("Codigo Cuenta Banco Pago Aporte Patronal Riesgos") : Enviar_Codigo_Cuenta_Banco_Pago_Aporte_Patronal_Riesgos()
            Case UCase("Codigo Debito Causacion Aporte Patronal Riesgos niif") : Enviar_Codigo_Cuenta_Debito_Causacion_Aporte_Patronal_Riesgos_niif()
            Case UCase("Codigo Credito Causacion Aporte Patronal Riesgos niif") : Enviar_Codigo_Cuenta_Credito_Causacion_Aporte_Patronal_Riesgos_niif()
            Case UCase("Codigo Cuenta Banco Pago Aporte Patronal Riesgos niif") : Enviar_Codigo_Cuenta_Banco_Pago_Aporte_Patronal_Riesgos_niif()
            Case UCase("Codigo Debito Causacion Aporte Parafiscal") : Enviar_Codigo_Cuenta_Debito_Causacion_Aporte_Parafiscal()
            Case UCase("Codigo Credito Causacion Aporte Parafiscal") : Enviar_Codigo_Cuenta_Credito_Causacion_Aporte_Parafiscal()
            Case UCase("Codigo Cuenta Banco Pago Aporte Parafiscal") : Enviar_Codigo_Cuenta_Banco_Pago_Aporte_Parafiscal()
            Case UCase("Codigo Debito Causacion Aporte Parafiscal niif") : Enviar_Codigo_Cuenta_Debito_Causacion_Aporte_Parafiscal_niif()
            Case UCase("Codigo Credito Causacion Aporte Parafiscal niif") : Enviar_Codigo_Cuenta_Credito_Causacion_Aporte_Parafiscal_niif()
            Case UCase("Codigo Cuenta Banco Pago Aporte Parafiscal niif") : Enviar_Codigo_Cuenta_Banco_Pago_Aporte_Parafiscal_niif()
            Case UCase("Codigo Debito Causacion Incentivo") : Enviar_Codigo_Cuenta_Debito_Causacion_Incentivo()
            Case UCase("Codigo Credito Causacion Incentivo") : Enviar_Codigo_Cuenta_Credito_Causacion_Incentivo()
            Case UCase("Codigo Debito Causacion Incentivo niif") : Enviar_Codigo_Cuenta_Debito_Causacion_Incentivo_niif()
            Case UCase("Codigo Credito Causacion Incentivo niif") : Enviar_Codigo_Cuenta_Credito_Causacion_Incentivo_niif()
            Case UCase("Codigo Debito Causacion Retroactivo") : Enviar_Codigo_Cuenta_Debito_Causacion_Retroactivo()
            Case UCase("Codigo credito Causacion Retroactivo") : Enviar_Codigo_Cuenta_Credito_Causacion_Retroactivo()
            ' The key says Operador Planilla, while the sender fills the Banco pair of
            ' frmOperadorPlanillaIntegradaRegistro.
            Case UCase("Codigo Cuenta Operador Planilla") : Enviar_Codigo_Cuenta_Operador_Planilla_Integrada()
            Case UCase("Codigo Cuenta Operador Planilla niif") : Enviar_Codigo_Cuenta_Operador_Planilla_Integrada_niif()

            Case UCase("Codigo Debito Causacion aporte Cesantias") : Enviar_Codigo_Cuenta_Debito_Causacion_Cesantias()
            Case UCase("Codigo Credito Causacion aporte Cesantias") : Enviar_Codigo_Cuenta_Credito_Causacion_Cesantias()
            ' The key is spelled "Cesantias". It dispatches to the Banco Pago sender for
            ' frmAporteCesantiasRegistro.
            Case UCase("Codigo Cuenta Banco Pago Aporte Cesantias") : Enviar_Codigo_Cuenta_Banco_Pago_Aporte_Cesatias()


            Case UCase("Codigo Debito Causacion aporte Cesantias niif") : Enviar_Codigo_Cuenta_Debito_Causacion_Cesantias_niif()
            Case UCase("Codigo Credito Causacion aporte Cesantias niif") : Enviar_Codigo_Cuenta_Credito_Causacion_Cesantias_niif()
            Case UCase("Codigo Cuenta Banco Pago Aporte Cesantias niif") : Enviar_Codigo_Cuenta_Banco_Pago_Aporte_Cesatias_niif()


            Case UCase("Codigo Debito Causacion aporte primaservicios") : Enviar_Codigo_Cuenta_Debito_Causacion_primaservicios()
            Case UCase("Codigo Credito Causacion aporte primaservicios") : Enviar_Codigo_Cuenta_Credito_Causacion_primaservicios()
            Case UCase("Codigo Cuenta Banco Pago Aporte primaservicios") : Enviar_Codigo_Cuenta_Banco_Pago_Aporte_primaservicios()

            Case UCase("Codigo Debito Causacion aporte primaservicios niif") : Enviar_Codigo_Cuenta_Debito_Causacion_primaservicios_niif()
            Case UCase("Codigo Credito Causacion aporte primaservicios niif") : Enviar_Codigo_Cuenta_Credito_Causacion_primaservicios_niif()
            Case UCase("Codigo Cuenta Banco Pago Aporte primaservicios niif") : Enviar_Codigo_Cuenta_Banco_Pago_Aporte_primaservicios_niif()

            Case UCase("Codigo Debito Causacion aporte vacaciones") : Enviar_Codigo_Cuenta_Debito_Causacion_vacaciones()
            Case UCase("Codigo Credito Causacion aporte vacaciones") : Enviar_Codigo_Cuenta_Credito_Causacion_vacaciones()
            Case UCase("Codigo Debito Causacion aporte vacaciones niif") : Enviar_Codigo_Cuenta_Debito_Causacion_vacaciones_niif()
            Case UCase("Codigo Credito Causacion aporte vacaciones niif") : Enviar_Codigo_Cuenta_Credito_Causacion_vacaciones_niif()
            ' The vacaciones Banco niif key sits before its local counterpart. Order does not
            ' matter, because no two keys are equal after UCase.
            Case UCase("Codigo Cuenta Banco Pago Aporte vacaciones niif") : Enviar_Codigo_Cuenta_Banco_Pago_Aporte_vacaciones_niif()

            Case UCase("Codigo Debito Causacion horasextras") : Enviar_Codigo_Cuenta_Debito_hora_extra()
            Case UCase("Codigo Credito Causacion horasextras") : Enviar_Codigo_Cuenta_Credito_hora_extra()
            Case UCase("Codigo Debito Causacion horasextras niif") : Enviar_Codigo_Cuenta_Debito_hora_extra_niif()
            Case UCase("Codigo Credito Causacion horasextras niif") : Enviar_Codigo_Cuenta_Credito_hora_extra_niif()

            ' This local vacaciones Banco key also appears in the double-click list, as every
            ' local key in this list does.
            Case UCase("Codigo Cuenta Banco Pago Aporte vacaciones") : Enviar_Codigo_Cuenta_Banco_Pago_Aporte_vacaciones()

        End Select

    End Sub
#End Region

    ''' <summary>
    ''' btnCancelar is also the form's CancelButton, so Esc runs this same handler. The explicit
    ''' Close is what ends a dialog shown without ShowDialog, where the button's DialogResult alone
    ''' does not close it.
    ''' </summary>
    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        ' Cancel writes nothing to any target form. Fields the caller already holds, including
        ' those set by a failed earlier pick, stay as they are.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Disposing here means a closed instance must not be shown again. This also covers dialogs
    ''' shown with ShowDialog, which Close alone does not dispose.
    ''' </summary>
    Private Sub frmSelCueContabilidad_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The strings already placed in the target forms' text boxes belong to those forms, so
        ' they remain after this form is disposed.
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' The first search runs by name, because rbtCuenta starts checked and txtCuenta starts empty.
    ''' It issues nom_cue LIKE '%%' in local mode and lists every named account of the year with
    ''' tradicional "S". The code in m_strCodigo is copied into txtCodigo but does not filter that
    ''' first list.
    ''' </summary>
    Private Sub frmSelCueContabilidad_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A failing query on load is ignored, and the form opens with an empty grid.
        On Error Resume Next
        ' The three button images are set at load from the project resources. If one fails, Resume
        ' Next skips it and that button keeps its designer image.
        btnCancelar.Image = My.Resources.Recursos.prohibido16
        btnBuscar.Image = My.Resources.Recursos.buscar16
        btnSeleccionar.Image = My.Resources.Recursos.aceptar16

        txtCodigo.Text = m_strCodigo
        ' Buscar_Cuenta is called directly and skips the empty-box checks of btnBuscar_Click. That
        ' is how a search with an empty name box can run at load.
        Buscar_Cuenta()
        ' This turns off the Resume Next handler. Nothing follows in this method, so it has no
        ' further effect here.
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' ActivarObjetos is called only from rbt_CheckedChanged. Each text box goes to ActDes with the
    ''' Checked state of its own criterion, so after a switch the name box follows rbtCuenta and the
    ''' code box follows rbtCodigoCuenta.
    ''' </summary>
    Private Sub ActivarObjetos()
        ActDes(txtCuenta, rbtCuenta.Checked, Nothing, "Vacio", "Vacio")
        ActDes(txtCodigo, rbtCodigoCuenta.Checked, Nothing, "Vacio", "Vacio")
    End Sub

    ''' <summary>
    ''' Focus goes to the name box because rbtCuenta is the criterion checked at start. Focus has no
    ''' effect until the form is visible, which is why this runs on Shown rather than Load.
    ''' </summary>
    Private Sub frmSelCueContabilidad_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        txtCuenta.Focus()
    End Sub

    ''' <summary>
    ''' A switch between the two criteria raises CheckedChanged on both radio buttons, so
    ''' ActivarObjetos runs twice for each switch.
    ''' </summary>
    Private Sub rbt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtCodigoCuenta.CheckedChanged, rbtCuenta.CheckedChanged
        Call ActivarObjetos()
    End Sub

    ''' <summary>
    ''' AutoGenerateColumns is turned off before any binding. With it on, binding SELECT * would add
    ''' grid columns for fields the designer does not list.
    ''' </summary>
    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        dgvCuenta.AutoGenerateColumns = False
    End Sub

    Private Sub dgvCuenta_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCuenta.CellContentClick

    End Sub

    ''' <summary>
    ''' Acts on CurrentRow and ignores e, so double-clicking a column header (RowIndex -1) sends
    ''' whichever row is current at that moment. This key list is kept apart from the one in
    ''' btnSeleccionar_Click, and the two do not hold the same keys. Descuento niif and the
    ''' vacaciones niif keys are handled here and by the button. Most other niif keys are handled
    ''' only by the button. A key added to one list is not picked up by the other.
    ''' </summary>
    Private Sub dgvCuenta_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCuenta.CellDoubleClick
        ' Same handling as in btnSeleccionar_Click: errors from a sender are swallowed, and the
        ' dialog stays open.
        On Error Resume Next
        ' As in the button handler, the test expression is evaluated once and the first equal Case
        ' wins. A key not listed here does nothing on double-click.
        Select Case UCase(g_strEnviar)
            Case UCase("Codigo Debito Causacion Auxilio") : Enviar_Codigo_Cuenta_Debito_Causacion_Auxilio()
            Case UCase("Codigo Credito Causacion Auxilio") : Enviar_Codigo_Cuenta_Credito_Causacion_Auxilio()
            Case UCase("Codigo Cuenta Contable Deduccion") : Enviar_Codigo_Cuenta_Contable_Deduccion()
            Case UCase("Codigo Cuenta Contable Descuento") : Enviar_Codigo_Cuenta_Contable_Descuento()
            ' Descuento niif is one of the few NIIF keys handled on double-click. Apart from the
            ' vacaciones niif keys, every other entry in this list is a local key.
            Case UCase("Codigo Cuenta Contable Descuento niif") : Enviar_Codigo_Cuenta_Contable_Descuento_niif()
            Case UCase("Codigo Debito Causacion Salario") : Enviar_Codigo_Cuenta_Debito_Causacion_Salario()
            Case UCase("Codigo Credito Causacion Salario") : Enviar_Codigo_Cuenta_Credito_Causacion_Salario()
            Case UCase("Codigo Banco Salario") : Enviar_Codigo_Cuenta_Banco_Salario()
            Case UCase("Codigo Debito Causacion Bonificacion") : Enviar_Codigo_Cuenta_Debito_Causacion_Bonificicacion()
            Case UCase("Codigo Credito Causacion Bonificacion") : Enviar_Codigo_Cuenta_Credito_Causacion_Bonificicacion()
            Case UCase("Codigo Debito Causacion Aporte Patronal Salud") : Enviar_Codigo_Cuenta_Debito_Causacion_Aporte_Patronal_Salud()
            Case UCase("Codigo Credito Causacion Aporte Patronal Salud") : Enviar_Codigo_Cuenta_Credito_Causacion_Aporte_Patronal_Salud()
            Case UCase("Codigo Cuenta Banco Pago Aporte Patronal Salud") : Enviar_Codigo_Cuenta_Banco_Pago_Aporte_Patronal_Salud()
            Case UCase("Codigo Debito Causacion Aporte Patronal Pension") : Enviar_Codigo_Cuenta_Debito_Causacion_Aporte_Patronal_Pension()

            Case UCase("Codigo Credito Causacion Aporte Patronal Pension") : Enviar_Codigo_Cuenta_Credito_Causacion_Aporte_Patronal_Pension()
            Case UCase("Codigo Cuenta Banco Pago Aporte Patronal Pension") : Enviar_Codigo_Cuenta_Banco_Pago_Aporte_Patronal_Pension()
            Case UCase("Codigo Debito Causacion Aporte Patronal Riesgos") : Enviar_Codigo_Cuenta_Debito_Causacion_Aporte_Patronal_Riesgos()


            Case UCase("Codigo Credito Causacion Aporte Patronal Riesgos") : Enviar_Codigo_Cuenta_Credito_Causacion_Aporte_Patronal_Riesgos()
            Case UCase("Codigo Cuenta Banco Pago Aporte Patronal Riesgos") : Enviar_Codigo_Cuenta_Banco_Pago_Aporte_Patronal_Riesgos()
            Case UCase("Codigo Debito Causacion Aporte Parafiscal") : Enviar_Codigo_Cuenta_Debito_Causacion_Aporte_Parafiscal()
            Case UCase("Codigo Credito Causacion Aporte Parafiscal") : Enviar_Codigo_Cuenta_Credito_Causacion_Aporte_Parafiscal()
            Case UCase("Codigo Cuenta Banco Pago Aporte Parafiscal") : Enviar_Codigo_Cuenta_Banco_Pago_Aporte_Parafiscal()
            Case UCase("Codigo Debito Causacion Incentivo") : Enviar_Codigo_Cuenta_Debito_Causacion_Incentivo()
            Case UCase("Codigo Credito Causacion Incentivo") : Enviar_Codigo_Cuenta_Credito_Causacion_Incentivo()
            Case UCase("Codigo Debito Causacion Retroactivo") : Enviar_Codigo_Cuenta_Debito_Causacion_Retroactivo()
            Case UCase("Codigo credito Causacion Retroactivo") : Enviar_Codigo_Cuenta_Credito_Causacion_Retroactivo()
            Case UCase("Codigo Cuenta Operador Planilla") : Enviar_Codigo_Cuenta_Operador_Planilla_Integrada()

            Case UCase("Codigo Debito Causacion aporte Cesantias") : Enviar_Codigo_Cuenta_Debito_Causacion_Cesantias()
            Case UCase("Codigo Credito Causacion aporte Cesantias") : Enviar_Codigo_Cuenta_Credito_Causacion_Cesantias()
            Case UCase("Codigo Cuenta Banco Pago Aporte Cesantias") : Enviar_Codigo_Cuenta_Banco_Pago_Aporte_Cesatias()


            Case UCase("Codigo Debito Causacion aporte primaservicios") : Enviar_Codigo_Cuenta_Debito_Causacion_primaservicios()
            Case UCase("Codigo Credito Causacion aporte primaservicios") : Enviar_Codigo_Cuenta_Credito_Causacion_primaservicios()
            Case UCase("Codigo Cuenta Banco Pago Aporte primaservicios") : Enviar_Codigo_Cuenta_Banco_Pago_Aporte_primaservicios()

            Case UCase("Codigo Debito Causacion aporte vacaciones") : Enviar_Codigo_Cuenta_Debito_Causacion_vacaciones()
            Case UCase("Codigo Credito Causacion aporte vacaciones") : Enviar_Codigo_Cuenta_Credito_Causacion_vacaciones()
            ' These two vacaciones niif keys, with the Banco niif key below, complete the NIIF
            ' keys this list accepts.
            Case UCase("Codigo Debito Causacion aporte vacaciones niif") : Enviar_Codigo_Cuenta_Debito_Causacion_vacaciones_niif()
            Case UCase("Codigo Credito Causacion aporte vacaciones niif") : Enviar_Codigo_Cuenta_Credito_Causacion_vacaciones_niif()

            Case UCase("Codigo Debito Causacion horasextras") : Enviar_Codigo_Cuenta_Debito_hora_extra()
            Case UCase("Codigo Credito Causacion horasextras") : Enviar_Codigo_Cuenta_Credito_hora_extra()


            Case UCase("Codigo Cuenta Banco Pago Aporte vacaciones") : Enviar_Codigo_Cuenta_Banco_Pago_Aporte_vacaciones()

            ' The vacaciones Banco niif key is handled here as well as by the button. Its sender
            ' writes only BancoPagoniif of frmvacacionesregistro.
            Case UCase("Codigo Cuenta Banco Pago Aporte vacaciones niif") : Enviar_Codigo_Cuenta_Banco_Pago_Aporte_vacaciones_niif()

        End Select
    End Sub
End Class
