''' <summary>
''' Creates one chart-of-accounts record for the current year, g_intAñoActual, in the contabilidad
''' or contabilidad_niif table, chosen by rbtsi1. The user builds the code one segment at a time.
''' Each code box's Leave handler looks up the code typed so far. A missing code brings a prompt to
''' create it and opens the matching name box; an existing plain code shows its name. The name
''' boxes' Leave handlers store the name, level and parent code in form fields, and the class box
''' stores the nature. btnAceptar_Click reads those fields, rejects a code already present, and
''' inserts the row inside a transaction on cn.
''' </summary>
Public Class frmNueCuentaConta
    Private blnCuentaEncontrada As Boolean
    ''' <summary>
    ''' Nature letter written to nat_cue, set only by txtCla_Leave from the class digit: D for
    ''' classes 1 and 5 to 7, C for 2 to 4. Any other class keeps the earlier value. If no class was
    ''' ever left with text, it stays Nothing, which concatenates into the INSERT as an empty
    ''' string.
    ''' </summary>
    Private strNaturaleza As String
    ''' <summary>
    ''' Written only by CodigoDependeNivel, together with strCodigo: the length and trimmed text of
    ''' the joined code from txtCla through txtAux2, without txtAux3.
    ''' </summary>
    Private lngLargoCodigo As Integer
    Private strCodigo As String
    ''' <summary>
    ''' lngNivel, strCodigoDepende and strNombreCuenta are written by whichever txtNom_n Leave
    ''' handler last ran with text. They describe the last name box the user left, not necessarily
    ''' the deepest code typed. A code box below the class that opens its name box for a new code
    ''' clears strNombreCuenta, so that code must be named before Aceptar saves.
    ''' </summary>
    Private lngNivel As Integer
    Private strCodigoDepende As String
    Private strNombreCuenta As String
    ''' <summary>
    ''' Name saved to nom_cue_niif by the contabilidad INSERT. btnAceptar_Click copies it from
    ''' strNombreCuenta whatever rbtno's state.
    ''' </summary>
    Private strNombreCuentaniif As String
    ''' <summary>
    ''' Set True by any name box's Leave handler that finds text in its box.
    ''' </summary>
    Private m_blnCuentaNueva As Boolean
    ''' <summary>
    ''' Derives level and parent from the length of the joined code through txtAux2. Length 1 gives
    ''' level 1 and length 2 gives level 2, then each further two characters add one level up to
    ''' length 14, level 8, while length 16 gives level 10. The parent is the code without its last
    ''' segment. Example: class 1, group 1, account 05 join to "1105", length 4, so level 3 and
    ''' parent "11". A length outside the list, such as 0 or 3, leaves both fields as they were.
    ''' </summary>
    Private Sub CodigoDependeNivel()
        ' Trim only strips spaces at the outer ends of the joined text, so spaces inside it still
        ' count toward the length.
        lngLargoCodigo = Len(Trim(txtCla.Text & txtGru.Text & txtCue.Text & txtSub.Text & txtAux.Text & txtAux1.Text & txtAux2.Text))
        strCodigo = Trim(txtCla.Text & txtGru.Text & txtCue.Text & txtSub.Text & txtAux.Text & txtAux1.Text & txtAux2.Text)
        If lngLargoCodigo = 1 Then
            lngNivel = 1
        ElseIf lngLargoCodigo = 2 Then
            lngNivel = 2
        ElseIf lngLargoCodigo = 4 Then
            lngNivel = 3
        ElseIf lngLargoCodigo = 6 Then
            lngNivel = 4
        ElseIf lngLargoCodigo = 8 Then
            lngNivel = 5
        ElseIf lngLargoCodigo = 10 Then
            lngNivel = 6
        ElseIf lngLargoCodigo = 12 Then
            lngNivel = 7
        ElseIf lngLargoCodigo = 14 Then
            lngNivel = 8
        ElseIf lngLargoCodigo = 16 Then
            lngNivel = 10
        End If
        ' A one-character code is a class with no parent, stored as "-", the same marker
        ' txtNom_0_Leave writes.
        If Len(strCodigo) = 1 Then
            strCodigoDepende = "-"
        ElseIf Len(strCodigo) = 2 Then
            strCodigoDepende = Mid(strCodigo, 1, 1)
        ElseIf Len(strCodigo) = 4 Then
            strCodigoDepende = Mid(strCodigo, 1, 2)
        ElseIf Len(strCodigo) = 6 Then
            strCodigoDepende = Mid(strCodigo, 1, 4)
        ElseIf Len(strCodigo) = 8 Then
            strCodigoDepende = Mid(strCodigo, 1, 6)
        ElseIf Len(strCodigo) = 10 Then
            strCodigoDepende = Mid(strCodigo, 1, 8)
        ElseIf Len(strCodigo) = 12 Then
            strCodigoDepende = Mid(strCodigo, 1, 10)
        ElseIf Len(strCodigo) = 14 Then
            strCodigoDepende = Mid(strCodigo, 1, 12)
        ElseIf Len(strCodigo) = 16 Then
            strCodigoDepende = Mid(strCodigo, 1, 14)
        End If
    End Sub
    ''' <summary>
    ''' Validates, confirms and saves the account. It depends on fields left by the Leave handlers:
    ''' strNombreCuenta for the name check and nom_cue, strCodigoDepende and lngNivel for parent and
    ''' level, strNaturaleza for the nature. The code itself is re-read from all eight code boxes at
    ''' save time. So if a segment changes after its name box was left, the new text is saved, but
    ''' the level and parent keep the values set earlier.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        ' Only the class box must have text. Later segments may be empty and then add nothing to
        ' the joined code.
        If txtCla.TextLength = 0 Then
            MsgBox("Ingrese la clase.", MsgBoxStyle.Information, g_strApp)
            txtCla.Focus()
            Exit Sub
        End If
        ' A field never assigned holds Nothing, which VB also treats as equal to "" here. So a
        ' form where no name box was ever left with text stops at this check.
        If strNombreCuenta = "" Then
            MsgBox("Debe ingrese el nombre de la cuenta contable.", MsgBoxStyle.Information, g_strApp)
            Exit Sub
        End If
        ' The table checked here is chosen by rbtsi1, as for the INSERT below, so the check and
        ' the insert look at the same table. txtAux3 is the last segment of the code checked and
        ' saved.
        If rbtsi1.Checked = False Then
            ' Quotes in the joined code are doubled so the value stays inside the SQL literal.
            ' Here the year is compared as a quoted string, while the Leave lookups compare it
            ' unquoted.
            If f_blnEncontrado("contabilidad_niif", "cod_cue='" & Replace(Trim(txtCla.Text & txtGru.Text & txtCue.Text & txtSub.Text & txtAux.Text & txtAux1.Text & txtAux2.Text & txtAux3.Text), "'", "''") & "' and anno_con='" & g_intAñoActual & "' ", "cod_cue, anno_con", g_strConexion) = True Then
                MsgBox("El código contable a ingresar ya se encuentra registrado.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        Else
            If f_blnEncontrado("contabilidad", "cod_cue='" & Replace(Trim(txtCla.Text & txtGru.Text & txtCue.Text & txtSub.Text & txtAux.Text & txtAux1.Text & txtAux2.Text & txtAux3.Text), "'", "''") & "' and anno_con='" & g_intAñoActual & "' ", "cod_cue, anno_con", g_strConexion) = True Then
                MsgBox("El código contable a ingresar ya se encuentra registrado.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
        End If


        ' The confirmation comes after all checks. Answering No leaves the form open with every
        ' entry and field kept, so the user can adjust and press Aceptar again.
        If MsgBox("Desea guardar los cambios realizados?.", MsgBoxStyle.YesNo Or MsgBoxStyle.Information, My.Application.Info.ProductName) = MsgBoxResult.No Then
            Exit Sub
        End If
        ' The progress bar shows only two fixed steps: 40 before the insert and 100 after the
        ' commit. It is hidden again before the plan form is refreshed.
        Me.pgb.Maximum = 100
        Me.pgb.Value = 40
        Me.pgb.Visible = True
        Dim strNIIF As String
        Dim strTRADICIONAL As String
        ' rbtno gives niif N when checked and S otherwise. Both branches copy the same name, so
        ' the NIIF name always equals the main name.
        If rbtno.Checked = True Then
            strNombreCuentaniif = strNombreCuenta
            strNIIF = "N"
        Else
            strNombreCuentaniif = strNombreCuenta
            strNIIF = "S"
        End If
        ' rbtno1 sets the tradicional flag in the same way. The assignments to strNombreCuenta
        ' leave it as it was in both branches.
        If rbtno1.Checked = True Then
            strNombreCuenta = strNombreCuenta
            strTRADICIONAL = "N"
        Else
            strNombreCuenta = strNombreCuenta
            strTRADICIONAL = "S"
        End If
        ' The insert runs on the shared connection cn inside a transaction kept in g_Tran. The
        ' transaction is committed right after the single f_intSQL call.
        g_Tran = cn.BeginTransaction()
        Cursor.Current = Cursors.WaitCursor
        ' Uses the same table choice as the duplicate check above. Fixed values: aux_ter, pid_ter
        ' and pid_costo are N, cod_ter is empty, deb_0, cre_0 and sal_0 are 0, and sal_corriente
        ' is S. chkMovimiento drives two columns, rec_mov S/N and tip_cuenta A/M, so a movement
        ' account is always stored as type A.
        If rbtsi1.Checked = True Then
            f_intSQL(("INSERT INTO contabilidad (anno_con, cod_cue, cod_depende, nom_cue, nom_cue_niif, rec_mov, aux_ter, pid_ter, nat_cue, cod_ter, tip_cuenta, niv_cuenta, deb_0, cre_0, sal_corriente, pid_costo, niif, tradicional, sal_0) VALUES('" & g_intAñoActual & "','" & Replace(Trim(txtCla.Text & txtGru.Text & txtCue.Text & txtSub.Text & txtAux.Text & txtAux1.Text & txtAux2.Text & txtAux3.Text), "'", "''") & "','" & Replace(strCodigoDepende, "'", "''") & "','" & Replace(strNombreCuenta, "'", "''") & "','" & Replace(strNombreCuentaniif, "'", "''") & "','" & IIf(Me.chkMovimiento.CheckState = CheckState.Checked, "S", "N") & "','" & "N" & "','" & "N" & "','" & strNaturaleza & "','" & "" & "','" & IIf(Me.chkMovimiento.CheckState = CheckState.Checked, "A", "M") & "','" & lngNivel & "','" & "0" & "','" & "0" & "','" & "S" & "','" & "N" & "','" & strNIIF & "','" & strTRADICIONAL & "','" & "0" & "');"), cn, g_Tran)
        Else
            ' The NIIF table takes the same columns plus cre_0_niif and sal_0_niif, both 0.
            ' strNombreCuenta goes to both nom_cue and nom_cue_niif.
            f_intSQL(("INSERT INTO contabilidad_niif (anno_con, cod_cue, cod_depende, nom_cue, nom_cue_niif, rec_mov, aux_ter, pid_ter, nat_cue, cod_ter, tip_cuenta, niv_cuenta, deb_0, cre_0, sal_corriente, pid_costo, niif, tradicional, cre_0_niif, sal_0_niif, sal_0) VALUES('" & g_intAñoActual & "','" & Replace(Trim(txtCla.Text & txtGru.Text & txtCue.Text & txtSub.Text & txtAux.Text & txtAux1.Text & txtAux2.Text & txtAux3.Text), "'", "''") & "','" & Replace(strCodigoDepende, "'", "''") & "','" & Replace(strNombreCuenta, "'", "''") & "','" & Replace(strNombreCuenta, "'", "''") & "','" & IIf(Me.chkMovimiento.CheckState = CheckState.Checked, "S", "N") & "','" & "N" & "','" & "N" & "','" & strNaturaleza & "','" & "" & "','" & IIf(Me.chkMovimiento.CheckState = CheckState.Checked, "A", "M") & "','" & lngNivel & "','" & "0" & "','" & "0" & "','" & "S" & "','" & "N" & "','" & strNIIF & "','" & strTRADICIONAL & "','" & "0" & "','" & "0" & "','" & "0" & "');"), cn, g_Tran)
        End If
        Cursor.Current = Cursors.Arrow
        g_Tran.Commit()
        Me.pgb.Value = 100
        Me.pgb.Visible = False
        ' Runs frmPlanContable's Buscar click handler through the form's default instance. Because
        ' this comes after the commit, anything that handler reads already includes the new row.
        frmPlanContable.btnBuscar_Click(Nothing, Nothing)
        MsgBox("Información almacenada con éxito.", MsgBoxStyle.Information, g_strApp)
        Me.Close()
    End Sub
    ''' <summary>
    ''' Disposes the form as soon as it closes, which releases its controls together with the state
    ''' held in its fields.
    ''' </summary>
    Private Sub frmNueCuentaConta_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MyBase.Dispose()
    End Sub
    Public Sub New()


        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub



    ''' <summary>
    ''' Closes without saving. The Leave handlers only run SELECT queries, so nothing has been
    ''' written to the database before btnAceptar_Click.
    ''' </summary>
    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' Each name box sets level n+1 and a parent made of the code boxes before its level, matching
    ''' CodigoDependeNivel. If the box is empty, the previous name, level and parent stay in place,
    ''' unless a new code below the class has cleared the name.
    ''' txtNom_1 to txtNom_7 follow the same pattern.
    ''' </summary>
    Private Sub txtNom_0_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNom_0.Leave
        ' txtCla_Leave also calls this handler directly after frmSelTercero. In that case it
        ' stores whatever txtNom_0 holds at that moment; an empty box changes nothing.
        If txtNom_0.Text <> "" Then
            strNombreCuenta = txtNom_0.Text
            strCodigoDepende = "-"
            lngNivel = 1
            If strNombreCuenta <> "" Then
                m_blnCuentaNueva = True
            End If
        End If
    End Sub

    Private Sub txtNom_1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNom_1.Leave
        ' Also run directly from txtGru_Leave after the third-party dialog. The parent comes from
        ' txtCla's text as it stands when the handler runs.
        If txtNom_1.Text <> "" Then
            strNombreCuenta = txtNom_1.Text
            strCodigoDepende = txtCla.Text
            lngNivel = 2
            If strNombreCuenta <> "" Then
                m_blnCuentaNueva = True
            End If
        End If
    End Sub

    Private Sub txtNom_2_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNom_2.Leave
        If txtNom_2.Text <> "" Then
            strNombreCuenta = txtNom_2.Text
            strCodigoDepende = txtCla.Text & txtGru.Text
            lngNivel = 3
            If strNombreCuenta <> "" Then
                m_blnCuentaNueva = True
            End If
        End If
    End Sub

    Private Sub txtNom_3_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNom_3.Leave
        If txtNom_3.Text <> "" Then
            strNombreCuenta = txtNom_3.Text
            strCodigoDepende = txtCla.Text & txtGru.Text & txtCue.Text
            lngNivel = 4
            If strNombreCuenta <> "" Then
                m_blnCuentaNueva = True
            End If
        End If
    End Sub

    Private Sub txtNom_4_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNom_4.Leave
        If txtNom_4.Text <> "" Then
            strNombreCuenta = txtNom_4.Text

            strCodigoDepende = txtCla.Text & txtGru.Text & txtCue.Text & txtSub.Text
            lngNivel = 5
            If strNombreCuenta <> "" Then
                m_blnCuentaNueva = True
            End If
        End If
    End Sub

    Private Sub txtNom_5_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNom_5.Leave
        If txtNom_5.Text <> "" Then
            strNombreCuenta = txtNom_5.Text

            strCodigoDepende = txtCla.Text & txtGru.Text & txtCue.Text & txtSub.Text & txtAux.Text
            lngNivel = 6
            If strNombreCuenta <> "" Then
                m_blnCuentaNueva = True
            End If
        End If
    End Sub

    Private Sub txtNom_6_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNom_6.Leave
        If txtNom_6.Text <> "" Then
            strNombreCuenta = txtNom_6.Text


            strCodigoDepende = txtCla.Text & txtGru.Text & txtCue.Text & txtSub.Text & txtAux.Text & txtAux1.Text
            lngNivel = 7
            If strNombreCuenta <> "" Then
                m_blnCuentaNueva = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deepest name box: level 8, with a parent made of the code boxes through txtAux2. The code
    ''' that btnAceptar_Click checks and saves also includes txtAux3.
    ''' </summary>
    Private Sub txtNom_7_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNom_7.Leave
        If txtNom_7.Text <> "" Then
            strNombreCuenta = txtNom_7.Text


            strCodigoDepende = txtCla.Text & txtGru.Text & txtCue.Text & txtSub.Text & txtAux.Text & txtAux1.Text & txtAux2.Text
            lngNivel = 8
            If strNombreCuenta <> "" Then
                m_blnCuentaNueva = True
            End If
        End If
    End Sub


    ''' <summary>
    ''' First step of code entry. It sets the nature from the class, then looks the class up for the
    ''' current year in the table rbtsi1 selects. Runtime errors jump to L0 and go to f_blnError.
    ''' Leaving the box empty returns at once, so the nature from any earlier class is kept.
    ''' </summary>
    Private Sub txtCla_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCla.Leave
        On Error GoTo L0
        Dim dtb As DataTable
        If txtCla.Text = "" Then
            Exit Sub
        End If
        ' Val reads the leading number, so "3" gives C. Non-numeric text gives 0, which, like 8 or
        ' 9, matches no case and leaves strNaturaleza unchanged.
        Select Case Val(txtCla.Text)
            Case 1
                strNaturaleza = "D"
            Case 2 To 4
                strNaturaleza = "C"
            Case 5 To 7
                strNaturaleza = "D"
        End Select
        If rbtsi1.Checked = True Then
            ' At this level the class text is matched as typed. Only the boxes from txtCue down
            ' pass their text through f_strCompletarCeros before the lookup.
            dtb = f_dtDataTable("SELECT ANNO_CON, COD_CUE, NOM_CUE, REC_MOV, AUX_TER FROM CONTABILIDAD WHERE cod_cue='" & Replace(Me.txtCla.Text, "'", "''") & "' AND anno_con=" & g_intAñoActual & ";", g_strConexion)
        Else
            dtb = f_dtDataTable("SELECT ANNO_CON, COD_CUE, NOM_CUE, REC_MOV, AUX_TER FROM CONTABILIDAD_NIIF WHERE cod_cue='" & Replace(Me.txtCla.Text, "'", "''") & "' AND anno_con=" & g_intAñoActual & ";", g_strConexion)
        End If


        With dtb
            ' No row: answering No closes the whole form, and Yes enables txtNom_0 for a new class
            ' name. Unlike the deeper levels, strNombreCuenta is not cleared here.
            If .Rows.Count = 0 Then
                If MsgBox("No existe, desea crearlo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Application.Info.ProductName) & "" = vbNo Then
                    Me.Close()
                    Exit Sub
                Else
                    txtNom_0.Enabled = True
                    txtNom_0.Focus()
                End If
            Else
                ' Rec_Mov S keeps focus on the class box and stops. This test runs first, so a row
                ' with both Rec_Mov and Aux_Ter set to S never reaches the Aux_Ter branch.
                If (.Rows(0)("Rec_Mov") = "S") Then
                    MsgBox("Ya posee movimiento.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                    txtCla.Focus()
                    Exit Sub
                ElseIf (.Rows(0)("Aux_Ter") = "S") Then
                    ' For Aux_Ter S, frmSelTercero is shown modally before the create prompt. Yes
                    ' runs txtNom_0_Leave at once instead of waiting for the user to leave that
                    ' box.
                    frmSelTercero.ShowDialog()
                    If MsgBox("No existe, desea crearlo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Application.Info.ProductName) & "" = vbNo Then
                        Me.Close()
                        Exit Sub
                    Else
                        txtNom_0_Leave(Nothing, Nothing)
                        Exit Sub
                    End If
                Else
                    ' Existing plain class: the class box locks, its name is shown, and the group
                    ' box opens. Setting txtNom_0.Text does not raise its Leave event, so
                    ' strNombreCuenta changes only if that box is later entered and left.
                    txtCla.Enabled = False
                    txtNom_0.Text = .Rows(0)("Nom_Cue")
                    txtGru.Enabled = True
                    txtGru.Focus()
                End If

            End If
        End With
        ' Keeps the normal path from falling into the L0 error block below.
        Exit Sub
' The error block passes f_blnError an empty string; this handler builds no message of its own.
L0:     Dim strError As String = ""
        f_blnError(strError)
    End Sub

    ''' <summary>
    ''' Second level, keyed on class plus group. It follows txtCla_Leave, but it does not touch the
    ''' nature, and it clears strNombreCuenta when it opens txtNom_1 for a new group.
    ''' </summary>
    Private Sub txtGru_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGru.Leave
        On Error GoTo L0
        Dim dtb As DataTable
        If txtGru.Text = "" Then
            Exit Sub
        End If
        ' CONTABILIDAD is read when rbtsi1 is checked, as in txtCla_Leave and the INSERT;
        ' otherwise the lookup goes to CONTABILIDAD_NIIF.
        If rbtsi1.Checked = True Then
            dtb = f_dtDataTable("SELECT ANNO_CON, COD_CUE, NOM_CUE, REC_MOV, AUX_TER FROM CONTABILIDAD WHERE cod_cue='" & Replace(Me.txtCla.Text & Me.txtGru.Text, "'", "''") & "' AND anno_con=" & g_intAñoActual & ";", g_strConexion)
        Else
            dtb = f_dtDataTable("SELECT ANNO_CON, COD_CUE, NOM_CUE, REC_MOV, AUX_TER FROM CONTABILIDAD_NIIF WHERE cod_cue='" & Replace(Me.txtCla.Text & Me.txtGru.Text, "'", "''") & "' AND anno_con=" & g_intAñoActual & ";", g_strConexion)
        End If
        With dtb
            If .Rows.Count = 0 Then
                If MsgBox("No existe, desea crearlo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Application.Info.ProductName) & "" = vbNo Then
                    Me.Close()
                    Exit Sub
                Else
                    txtNom_1.Enabled = True
                    txtNom_1.Focus()
                    strNombreCuenta = ""
                End If
            Else
                If (.Rows(0)("Rec_Mov") = "S") Then
                    MsgBox("Ya posee movimiento.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                    txtGru.Focus()
                    Exit Sub
                ElseIf (.Rows(0)("Aux_Ter") = "S") Then
                    ' The third-party dialog opens before the create question, and then
                    ' txtNom_1_Leave runs immediately with the current contents of txtNom_1.
                    frmSelTercero.ShowDialog()
                    If MsgBox("No existe, desea crearlo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Application.Info.ProductName) & "" = vbNo Then
                        Me.Close()
                        Exit Sub
                    Else
                        txtNom_1_Leave(Nothing, Nothing)
                        Exit Sub
                    End If
                Else
                    ' Found group: its name is shown, the group box locks and the account box
                    ' opens. Enabled is set before Focus because a disabled WinForms control
                    ' cannot take focus.
                    txtNom_1.Text = .Rows(0)("Nom_Cue")
                    txtGru.Enabled = False
                    txtCue.Enabled = True
                    txtCue.Focus()
                End If
            End If
        End With
        Exit Sub
L0:     Dim strError As String = ""
        f_blnError(strError)
    End Sub

    ''' <summary>
    ''' Third level, keyed on class, group and account. A new code opens txtNom_2; an existing plain
    ''' one shows its name there and opens txtSub.
    ''' </summary>
    Private Sub txtCue_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCue.Leave
        On Error GoTo L0
        Dim dtb As DataTable
        If txtCue.Text = "" Then
            Exit Sub
        End If
        ' The box text is replaced with the result of f_strCompletarCeros for width 2 before the
        ' query. The lookup, deeper lookups and the saved code all use that returned text, not
        ' what was typed.
        txtCue.Text = f_strCompletarCeros(txtCue.Text, 2)
        If rbtsi1.Checked = True Then
            dtb = f_dtDataTable("SELECT ANNO_CON, COD_CUE, NOM_CUE, REC_MOV, AUX_TER FROM CONTABILIDAD WHERE cod_cue='" & Replace(Me.txtCla.Text & Me.txtGru.Text & Me.txtCue.Text, "'", "''") & "' AND anno_con=" & g_intAñoActual & ";", g_strConexion)
        Else
            dtb = f_dtDataTable("SELECT ANNO_CON, COD_CUE, NOM_CUE, REC_MOV, AUX_TER FROM CONTABILIDAD_NIIF WHERE cod_cue='" & Replace(Me.txtCla.Text & Me.txtGru.Text & Me.txtCue.Text, "'", "''") & "' AND anno_con=" & g_intAñoActual & ";", g_strConexion)
        End If
        With dtb
            If .Rows.Count = 0 Then
                If MsgBox("No existe, desea crearlo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Application.Info.ProductName) & "" = vbNo Then
                    Me.Close()
                    Exit Sub
                Else
                    txtNom_2.Enabled = True
                    txtNom_2.Focus()
                    strNombreCuenta = ""
                End If
            Else
                ' Same two-flag order as the levels above: Rec_Mov is checked before Aux_Ter, and
                ' focus goes back to this box.
                If (.Rows(0)("Rec_Mov") = "S") Then
                    MsgBox("Ya posee movimiento.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                    txtCue.Focus()
                    Exit Sub
                ElseIf (.Rows(0)("Aux_Ter") = "S") Then
                    frmSelTercero.ShowDialog()
                    If MsgBox("No existe, desea crearlo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Application.Info.ProductName) & "" = vbNo Then
                        Me.Close()
                        Exit Sub
                    Else
                        txtNom_2_Leave(Nothing, Nothing)
                        Exit Sub
                    End If
                Else
                    txtNom_2.Text = .Rows(0)("Nom_Cue")
                    txtCue.Enabled = False
                    txtSub.Enabled = True
                    txtSub.Focus()
                End If
            End If
        End With
        Exit Sub
L0:     Dim strError As String = ""
        f_blnError(strError)
    End Sub

    ''' <summary>
    ''' Fourth level, keyed on the code through txtSub. Its text goes through f_strCompletarCeros
    ''' first, and a new code opens txtNom_3.
    ''' </summary>
    Private Sub txtSub_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSub.Leave
        On Error GoTo L0
        Dim dtb As DataTable
        If txtSub.Text = "" Then
            Exit Sub
        End If
        txtSub.Text = f_strCompletarCeros(txtSub.Text, 2)
        If rbtsi1.Checked = True Then
            dtb = f_dtDataTable("SELECT ANNO_CON, COD_CUE, NOM_CUE, REC_MOV, AUX_TER FROM CONTABILIDAD WHERE cod_cue='" & Replace(Me.txtCla.Text & Me.txtGru.Text & Me.txtCue.Text & Me.txtSub.Text, "'", "''") & "' AND anno_con=" & g_intAñoActual & ";", g_strConexion)
        Else
            dtb = f_dtDataTable("SELECT ANNO_CON, COD_CUE, NOM_CUE, REC_MOV, AUX_TER FROM CONTABILIDAD_NIIF WHERE cod_cue='" & Replace(Me.txtCla.Text & Me.txtGru.Text & Me.txtCue.Text & Me.txtSub.Text, "'", "''") & "' AND anno_con=" & g_intAñoActual & ";", g_strConexion)
        End If
        With dtb
            If .Rows.Count = 0 Then
                If MsgBox("No existe, desea crearlo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Application.Info.ProductName) & "" = vbNo Then
                    Me.Close()
                    Exit Sub
                Else
                    txtNom_3.Enabled = True
                    txtNom_3.Focus()
                    strNombreCuenta = ""
                End If
            Else
                If (.Rows(0)("Rec_Mov") = "S") Then
                    MsgBox("Ya posee movimiento.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                    txtSub.Focus()
                    Exit Sub
                ElseIf (.Rows(0)("Aux_Ter") = "S") Then
                    frmSelTercero.ShowDialog()
                    If MsgBox("No existe, desea crearlo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Application.Info.ProductName) & "" = vbNo Then
                        Me.Close()
                        Exit Sub
                    Else
                        txtNom_3_Leave(Nothing, Nothing)
                        Exit Sub
                    End If
                Else
                    ' Found code: the name goes to txtNom_3, txtSub locks and txtAux opens for the
                    ' next segment.
                    txtNom_3.Text = .Rows(0)("Nom_Cue")
                    txtSub.Enabled = False
                    txtAux.Enabled = True
                    txtAux.Focus()
                End If
            End If
        End With
        Exit Sub
L0:     Dim strError As String = ""
        f_blnError(strError)
    End Sub

    ''' <summary>
    ''' Fifth level, keyed on the code through txtAux. A new code opens txtNom_4; an existing plain
    ''' one shows its name there and opens txtAux1.
    ''' </summary>
    Private Sub txtAux_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAux.Leave
        On Error GoTo L0
        Dim dtb As DataTable
        If txtAux.Text = "" Then
            Exit Sub
        End If
        txtAux.Text = f_strCompletarCeros(txtAux.Text, 2)

        If rbtsi1.Checked = True Then
            dtb = f_dtDataTable("SELECT ANNO_CON, COD_CUE, NOM_CUE, REC_MOV, AUX_TER FROM CONTABILIDAD WHERE cod_cue='" & Replace(Me.txtCla.Text & Me.txtGru.Text & Me.txtCue.Text & Me.txtSub.Text & Me.txtAux.Text, "'", "''") & "' AND anno_con=" & g_intAñoActual & ";", g_strConexion)
        Else
            dtb = f_dtDataTable("SELECT ANNO_CON, COD_CUE, NOM_CUE, REC_MOV, AUX_TER FROM CONTABILIDAD_NIIF WHERE cod_cue='" & Replace(Me.txtCla.Text & Me.txtGru.Text & Me.txtCue.Text & Me.txtSub.Text & Me.txtAux.Text, "'", "''") & "' AND anno_con=" & g_intAñoActual & ";", g_strConexion)
        End If
        With dtb
            If .Rows.Count = 0 Then
                If MsgBox("No existe, desea crearlo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Application.Info.ProductName) & "" = vbNo Then
                    Me.Close()
                    Exit Sub
                Else
                    txtNom_4.Enabled = True
                    txtNom_4.Focus()
                    strNombreCuenta = ""
                End If
            Else
                If (.Rows(0)("Rec_Mov") = "S") Then
                    MsgBox("Ya posee movimiento.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                    txtAux.Focus()
                    Exit Sub
                ElseIf (.Rows(0)("Aux_Ter") = "S") Then
                    frmSelTercero.ShowDialog()
                    If MsgBox("No existe, desea crearlo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Application.Info.ProductName) & "" = vbNo Then
                        Me.Close()
                        Exit Sub
                    Else
                        txtNom_4_Leave(Nothing, Nothing)
                        Exit Sub
                    End If
                Else
                    ' The column is named in lower case here. DataRow lookup by name falls back to
                    ' a case-insensitive match, so it reads the same NOM_CUE column the other
                    ' levels read.
                    txtNom_4.Text = .Rows(0)("nom_cue")
                    txtAux.Enabled = False
                    txtAux1.Enabled = True
                    txtAux1.Focus()
                End If
            End If
        End With
        Exit Sub
L0:     Dim strError As String = ""
        f_blnError(strError)
    End Sub

    ''' <summary>
    ''' Sixth level, keyed on the code through txtAux1. A new code opens txtNom_5.
    ''' </summary>
    Private Sub txtAux1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAux1.Leave
        On Error GoTo L0
        Dim dtb As DataTable
        If txtAux1.Text = "" Then
            Exit Sub
        End If
        txtAux1.Text = f_strCompletarCeros(txtAux1.Text, 2)

        If rbtsi1.Checked = True Then
            dtb = f_dtDataTable("SELECT ANNO_CON, COD_CUE, NOM_CUE, REC_MOV, AUX_TER FROM CONTABILIDAD WHERE cod_cue='" & Replace(Me.txtCla.Text & Me.txtGru.Text & Me.txtCue.Text & Me.txtSub.Text & Me.txtAux.Text & Me.txtAux1.Text, "'", "''") & "' AND anno_con=" & g_intAñoActual & ";", g_strConexion)
        Else
            dtb = f_dtDataTable("SELECT ANNO_CON, COD_CUE, NOM_CUE, REC_MOV, AUX_TER FROM CONTABILIDAD_NIIF WHERE cod_cue='" & Replace(Me.txtCla.Text & Me.txtGru.Text & Me.txtCue.Text & Me.txtSub.Text & Me.txtAux.Text & Me.txtAux1.Text, "'", "''") & "' AND anno_con=" & g_intAñoActual & ";", g_strConexion)
        End If
        With dtb
            If .Rows.Count = 0 Then
                If MsgBox("No existe, desea crearlo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Application.Info.ProductName) & "" = vbNo Then
                    Me.Close()
                    Exit Sub
                Else
                    txtNom_5.Enabled = True
                    txtNom_5.Focus()
                    strNombreCuenta = ""
                End If
            Else
                If (.Rows(0)("Rec_Mov") = "S") Then
                    MsgBox("Ya posee movimiento.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                    txtAux1.Focus()
                    Exit Sub
                ElseIf (.Rows(0)("Aux_Ter") = "S") Then
                    frmSelTercero.ShowDialog()
                    If MsgBox("No existe, desea crearlo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Application.Info.ProductName) & "" = vbNo Then
                        Me.Close()
                        Exit Sub
                    Else
                        txtNom_5_Leave(Nothing, Nothing)
                        Exit Sub
                    End If
                Else
                    ' Found code: the name is shown and txtAux1 locks. Unlike the levels above, no
                    ' following code box is enabled or focused in this branch.
                    txtNom_5.Text = .Rows(0)("Nom_Cue")
                    txtAux1.Enabled = False
                End If
            End If
        End With
        Exit Sub
L0:     Dim strError As String = ""
        f_blnError(strError)
    End Sub

    ''' <summary>
    ''' Seventh level, keyed on the code through txtAux2. A new code opens txtNom_6, whose Leave
    ''' handler sets level 7.
    ''' </summary>
    Private Sub txtAux2_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAux2.Leave
        On Error GoTo L0
        Dim dtb As DataTable
        If txtAux2.Text = "" Then
            Exit Sub
        End If
        txtAux2.Text = f_strCompletarCeros(txtAux2.Text, 2)

        If rbtsi1.Checked = True Then
            dtb = f_dtDataTable("SELECT ANNO_CON, COD_CUE, NOM_CUE, REC_MOV, AUX_TER FROM CONTABILIDAD WHERE cod_cue='" & Replace(Me.txtCla.Text & Me.txtGru.Text & Me.txtCue.Text & Me.txtSub.Text & Me.txtAux.Text & Me.txtAux1.Text & Me.txtAux2.Text, "'", "''") & "' AND anno_con=" & g_intAñoActual & ";", g_strConexion)
        Else
            dtb = f_dtDataTable("SELECT ANNO_CON, COD_CUE, NOM_CUE, REC_MOV, AUX_TER FROM CONTABILIDAD_NIIF WHERE cod_cue='" & Replace(Me.txtCla.Text & Me.txtGru.Text & Me.txtCue.Text & Me.txtSub.Text & Me.txtAux.Text & Me.txtAux1.Text & Me.txtAux2.Text, "'", "''") & "' AND anno_con=" & g_intAñoActual & ";", g_strConexion)
        End If
        With dtb
            If .Rows.Count = 0 Then
                If MsgBox("No existe, desea crearlo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Application.Info.ProductName) & "" = vbNo Then
                    Me.Close()
                    Exit Sub
                Else
                    txtNom_6.Enabled = True
                    txtNom_6.Focus()
                    strNombreCuenta = ""
                End If
            Else
                If (.Rows(0)("Rec_Mov") = "S") Then
                    MsgBox("Ya posee movimiento.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                    txtAux2.Focus()
                    Exit Sub
                ElseIf (.Rows(0)("Aux_Ter") = "S") Then
                    frmSelTercero.ShowDialog()
                    If MsgBox("No existe, desea crearlo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Application.Info.ProductName) & "" = vbNo Then
                        Me.Close()
                        Exit Sub
                    Else
                        txtNom_6_Leave(Nothing, Nothing)
                        Exit Sub
                    End If
                Else
                    ' As at the sixth level, only the name is shown and this box locked; no next
                    ' box is opened here.
                    txtNom_6.Text = .Rows(0)("Nom_Cue")
                    txtAux2.Enabled = False
                End If
            End If
        End With
        Exit Sub
L0:     Dim strError As String = ""
        f_blnError(strError)

    End Sub

    ''' <summary>
    ''' Deepest level, keyed on all eight segments. That is the same code btnAceptar_Click checks
    ''' and saves. A new code opens txtNom_7.
    ''' </summary>
    Private Sub txtAux3_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAux3.Leave
        On Error GoTo L0
        Dim dtb As DataTable
        If txtAux3.Text = "" Then
            Exit Sub
        End If
        txtAux3.Text = f_strCompletarCeros(txtAux3.Text, 2)
        ' The table follows rbtsi1, as in the other levels. The code it looks up ends at txtAux3.
        If rbtsi1.Checked = True Then
            dtb = f_dtDataTable("SELECT ANNO_CON, COD_CUE, NOM_CUE, REC_MOV, AUX_TER FROM CONTABILIDAD WHERE cod_cue='" & Replace(Me.txtCla.Text & Me.txtGru.Text & Me.txtCue.Text & Me.txtSub.Text & Me.txtAux.Text & Me.txtAux1.Text & Me.txtAux2.Text & Me.txtAux3.Text, "'", "''") & "' AND anno_con=" & g_intAñoActual & ";", g_strConexion)
        Else
            dtb = f_dtDataTable("SELECT ANNO_CON, COD_CUE, NOM_CUE, REC_MOV, AUX_TER FROM CONTABILIDAD_NIIF WHERE cod_cue='" & Replace(Me.txtCla.Text & Me.txtGru.Text & Me.txtCue.Text & Me.txtSub.Text & Me.txtAux.Text & Me.txtAux1.Text & Me.txtAux2.Text & Me.txtAux3.Text, "'", "''") & "' AND anno_con=" & g_intAñoActual & ";", g_strConexion)
        End If
        With dtb
            If .Rows.Count = 0 Then
                If MsgBox("No existe, desea crearlo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Application.Info.ProductName) & "" = vbNo Then
                    Me.Close()
                    Exit Sub
                Else
                    txtNom_7.Enabled = True
                    txtNom_7.Focus()
                    strNombreCuenta = ""
                End If
            Else
                If (.Rows(0)("Rec_Mov") = "S") Then
                    MsgBox("Ya posee movimiento.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                    txtAux3.Focus()
                    Exit Sub
                ElseIf (.Rows(0)("Aux_Ter") = "S") Then
                    frmSelTercero.ShowDialog()
                    If MsgBox("No existe, desea crearlo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Application.Info.ProductName) & "" = vbNo Then
                        Me.Close()
                        Exit Sub
                    Else
                        txtNom_7_Leave(Nothing, Nothing)
                        Exit Sub
                    End If
                Else
                    ' Found code: the name is shown in txtNom_7 and txtAux3 locks, with no further
                    ' box to open.
                    txtNom_7.Text = .Rows(0)("Nom_Cue")
                    txtAux3.Enabled = False
                End If
            End If
        End With
        Exit Sub
L0:     Dim strError As String = ""
        f_blnError(strError)

    End Sub

    ''' <summary>
    ''' Looks the budget code up in PRESUPUESTO, with no year filter. A missing code shows a message
    ''' and returns focus to the box. An empty box skips the check entirely.
    ''' </summary>
    Private Sub txtCodigoPresupuesto_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoPresupuesto.Leave
        Dim dtb As DataTable
        If Me.txtCodigoPresupuesto.Text <> "" Then
            dtb = f_dtDataTable("SELECT * FROM PRESUPUESTO WHERE cod_cue ='" & Replace(Me.txtCodigoPresupuesto.Text, "'", "''") & "'", g_strConexion)
            If dtb.Rows.Count = 0 Then
                MsgBox("El código que desea asignar no existe en el presupuesto.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                Me.txtCodigoPresupuesto.Focus()
                Exit Sub
            Else

            End If
        Else

        End If
    End Sub

    Private Sub frmNueCuentaConta_Load(sender As Object, e As EventArgs) Handles Me.Load
    End Sub

    Private Sub txtNom_0_TextChanged(sender As Object, e As EventArgs) Handles txtNom_0.TextChanged

    End Sub

    Private Sub txtNom_1_TextChanged(sender As Object, e As EventArgs) Handles txtNom_1.TextChanged

    End Sub


    Private Sub txtCla_TextChanged(sender As Object, e As EventArgs) Handles txtCla.TextChanged

    End Sub

    Private Sub txtNom_3_TextChanged(sender As Object, e As EventArgs) Handles txtNom_3.TextChanged

    End Sub
End Class
