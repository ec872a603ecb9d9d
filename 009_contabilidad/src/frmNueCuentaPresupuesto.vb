''' <summary>
''' Adds one account row to the presupuesto table for the year in g_intAñoActual. The user builds
''' the code segment by segment in txtCla through txtAux3. Each code box's Leave looks up the prefix
''' typed so far: a found row locks that box, shows its stored name and usually moves on, while a
''' missing one, once the user agrees, opens the matching name box. Each name box's Leave stores a
''' name, a parent code and a level in shared fields. btnAceptar_Click combines those with the full
''' code, strNaturaleza and the movement checkbox to build the insert. Refusing to create a missing
''' code closes the form.
''' </summary>
Public Class frmNueCuentaPresupuesto
    Dim blnCuentaEncontrada As Boolean

    ''' <summary>
    ''' Written only by txtCla_Leave and read only by the insert in btnAceptar_Click, so Clase has
    ''' to be left at least once with text in it before this holds a value.
    ''' </summary>
    Dim strNaturaleza As String
    ''' <summary>
    ''' Scratch values for CodigoDependeNivel: the length and the text of the trimmed code joined
    ''' from txtCla through txtAux2.
    ''' </summary>
    Dim lngLargoCodigo As Integer
    Dim strCodigo As String
    ''' <summary>
    ''' Saved as niv_cuenta. The name boxes' Leave handlers set it from which box was left, and
    ''' CodigoDependeNivel sets it from the code length.
    ''' </summary>
    Dim lngNivel As Integer
    ''' <summary>
    ''' Saved as cod_depende; "-" marks a top-level row with no parent.
    ''' </summary>
    Dim strCodigoDepende As String
    Dim strNombreCuenta As String
    ''' <summary>
    ''' Set True whenever a name box's Leave records a non-empty name; no code in this form sets it
    ''' back to False.
    ''' </summary>
    Dim m_blnCuentaNueva As Boolean

    ''' <summary>
    ''' Derives level and parent code from the length of the joined code. Past the first character
    ''' each level adds two characters, so the parent is the code minus its last two characters,
    ''' except at length 2, where the parent is the one-character Clase. Example: "5102" has length
    ''' 4, giving level 3 and parent "51". A length not listed, such as 3 or 5, leaves both fields
    ''' as they were.
    ''' </summary>
    Private Sub CodigoDependeNivel()
        lngLargoCodigo = Len(Trim(txtCla.Text + txtGru.Text + txtCue.Text + txtSub.Text + txtAux.Text + txtAux1.Text + txtAux2.Text))
        strCodigo = Trim(txtCla.Text + txtGru.Text + txtCue.Text + txtSub.Text + txtAux.Text + txtAux1.Text + txtAux2.Text)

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

        ' Uses the same lengths as the level table above. The parent is the code's prefix one
        ' level up, and a one-character code gets "-".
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
    ''' Saves one new row. The checks on form fields run first, then the duplicate lookup, then the
    ''' user's confirmation, and only after that does the transaction start. An early Exit Sub
    ''' therefore leaves the database untouched and the form open with its values.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        ' Every parent chain starts at Clase, so an empty Clase stops the save before any database
        ' call and puts the cursor back in that box.
        If txtCla.TextLength = 0 Then
            MsgBox("Ingrese la clase.", MsgBoxStyle.Information, g_strApp)
            txtCla.Focus()
            Exit Sub
        End If

        ' strNombreCuenta is set only by the name boxes' Leave handlers. It holds the last
        ' non-empty name the user left, together with the parent code and level recorded at the
        ' same moment. Those three values are what the insert below saves. A code box that opens
        ' a deeper name box for a new code clears it, so that code must be named.
        If strNombreCuenta = "" Then
            MsgBox("Debe ingrese el nombre de la cuenta contable.", MsgBoxStyle.Information, g_strApp)
            Exit Sub
        End If

        ' The duplicate check builds the same code string as the insert: the trimmed join through
        ' txtAux3 with single quotes doubled. It also filters on the current year, so the same
        ' code may already exist under another year and still be accepted.
        If f_blnEncontrado("presupuesto", "cod_cue='" & Replace(Trim(txtCla.Text + txtGru.Text + txtCue.Text + txtSub.Text + txtAux.Text + txtAux1.Text + txtAux2.Text + txtAux3.Text), "'", "''") & "' and anno_pre='" & g_intAñoActual & "' ", "cod_cue, anno_pre", g_strConexion) Then
            MsgBox("El código contable a ingresar ya se encuentra registrado.", MsgBoxStyle.Information, g_strApp)
            Exit Sub
        End If

        ' Answering No only leaves this handler; the form stays open so the user can change the
        ' code or the name and press Aceptar again.
        If MsgBox("Desea guardar los cambios realizados?.", MsgBoxStyle.Information + MsgBoxStyle.YesNo, My.Application.Info.ProductName) = MsgBoxResult.No Then
            Exit Sub
        End If

        ' The bar shows 40 while the insert runs and 100 at commit, then it is hidden; these are
        ' fixed values, not measured progress.
        pgb.Maximum = 100
        pgb.Value = 40
        pgb.Visible = True


        ' The insert runs on the shared connection cn inside g_Tran, which is passed to f_intSQL,
        ' and Commit follows straight after. Call discards whatever f_intSQL returns.
        g_Tran = cn.BeginTransaction
        Cursor.Current = Cursors.WaitCursor

        ' The saved code is the trimmed concatenation of Clase through Subaux_3. Checking the box
        ' stores rec_mov "S" and tip_cuenta "A"; leaving it clear stores "N" and "M". Opening
        ' debit, credit and appropriation are zero, and both budget type columns are fixed to
        ' "Gastos". If Clase was outside 1–7, strNaturaleza keeps whatever it held before. On a
        ' fresh form that is Nothing, which concatenates as an empty string.
        Call f_intSQL("INSERT INTO presupuesto (anno_pre, cod_cue, cod_depende, nom_cue, rec_mov, tip_presupuesto, cla_presupuesto, nat_cue, tip_cuenta, niv_cuenta, deb_ini, cre_ini, apr_ini) " & _
                      "VALUES('" & g_intAñoActual & "','" & Replace(Trim(txtCla.Text + txtGru.Text + txtCue.Text + txtSub.Text + txtAux.Text + txtAux1.Text + txtAux2.Text + txtAux3.Text), "'", "''") & "','" & Replace(strCodigoDepende, "'", "''") & "','" & Replace(strNombreCuenta, "'", "''") & "','" & IIf(chkMovimiento.CheckState = CheckState.Checked, "S", "N") & "','" & "Gastos" & "','" & "Gastos" & "','" & strNaturaleza & "','" & IIf(chkMovimiento.CheckState = CheckState.Checked, "A", "M") & "','" & lngNivel & "','" & "0" & "','" & "0" & "','" & "0" & "');", cn, g_Tran)
        Cursor.Current = Cursors.Arrow
        g_Tran.Commit()
        pgb.Value = 100
        pgb.Visible = False

        ' Calls the Click handler of the default frmPresupuesto instance directly, with Nothing
        ' for both arguments, so that list reloads and shows the new row before this form closes.
        Call frmPresupuesto.btnBuscar_Click(Nothing, Nothing)

        MsgBox("Información almacenada con éxito.", MsgBoxStyle.Information, g_strApp)

        ' Closing raises FormClosed, which disposes the form, so this instance is finished after a
        ' successful save.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Disposes as soon as the form closes, whether the close comes from Aceptar, Cancelar or any
    ''' Me.Close in the Leave handlers. A disposed instance cannot be shown again.
    ''' </summary>
    Private Sub frmNueCuentaPresupuesto_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Dispose()
    End Sub

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Only btnAceptar_Click writes to the table; the Leave handlers only read. Closing here
    ''' therefore discards everything typed.
    ''' </summary>
    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Each name box's Leave records the name, the parent code and the level of the row that box
    ''' names. Whichever non-empty box was left last decides what Aceptar saves. Leaving an empty
    ''' box keeps the earlier values in place, unless a new code below Clase has cleared the name.
    ''' </summary>
    Private Sub txtNom_0_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNom_0.Leave
        If txtNom_0.Text = "" Then
        Else
            strNombreCuenta = txtNom_0.Text
            ' A Clase-level row has no parent. It is marked with "-", the same way
            ' CodigoDependeNivel marks a one-character code.
            strCodigoDepende = "-"
            lngNivel = 1
            If strNombreCuenta <> "" Then
                m_blnCuentaNueva = True
            End If
        End If
    End Sub

    Private Sub txtNom_1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNom_1.Leave
        If txtNom_1.Text = "" Then
        Else
            strNombreCuenta = txtNom_1.Text
            ' The parent is Clase alone. Example: Clase "5" gives parent "5" and level 2.
            strCodigoDepende = txtCla.Text
            lngNivel = 2
            If strNombreCuenta <> "" Then
                m_blnCuentaNueva = True
            End If
        End If
    End Sub

    Private Sub txtNom_2_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNom_2.Leave
        If txtNom_2.Text = "" Then
        Else
            strNombreCuenta = txtNom_2.Text
            ' The parent joins the boxes above Cuenta without trimming. Example: Clase "5" and
            ' Grupo "1" give parent "51" and level 3, matching a four-character code such as
            ' "5102".
            strCodigoDepende = txtCla.Text + txtGru.Text
            lngNivel = 3
            If strNombreCuenta <> "" Then
                m_blnCuentaNueva = True
            End If
        End If
    End Sub

    Private Sub txtNom_3_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNom_3.Leave
        If txtNom_3.Text = "" Then
        Else
            strNombreCuenta = txtNom_3.Text
            strCodigoDepende = txtCla.Text + txtGru.Text + txtCue.Text
            lngNivel = 4
            If strNombreCuenta <> "" Then
                m_blnCuentaNueva = True
            End If
        End If
    End Sub

    Private Sub txtNom_4_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNom_4.Leave
        If txtNom_4.Text = "" Then
        Else
            strNombreCuenta = txtNom_4.Text
            ' The parent text grows by one box per level, always taken from the current box
            ' contents at the moment of leaving. If an upper box changes afterwards, this parent
            ' goes stale until this name box is left again.
            strCodigoDepende = txtCla.Text + txtGru.Text + txtCue.Text + txtSub.Text
            lngNivel = 5
            If strNombreCuenta <> "" Then
                m_blnCuentaNueva = True
            End If
        End If
    End Sub

    Private Sub txtNom_5_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNom_5.Leave
        If txtNom_5.Text = "" Then
        Else
            strNombreCuenta = txtNom_5.Text
            strCodigoDepende = txtCla.Text + txtGru.Text + txtCue.Text + txtSub.Text + txtAux.Text
            lngNivel = 6
            If strNombreCuenta <> "" Then
                m_blnCuentaNueva = True
            End If
        End If
    End Sub

    Private Sub txtNom_6_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNom_6.Leave
        If txtNom_6.Text = "" Then
        Else
            strNombreCuenta = txtNom_6.Text
            strCodigoDepende = txtCla.Text + txtGru.Text + txtCue.Text + txtSub.Text + txtAux.Text + txtAux1.Text
            lngNivel = 7
            If strNombreCuenta <> "" Then
                m_blnCuentaNueva = True
            End If
        End If
    End Sub

    Private Sub txtNom_7_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNom_7.Leave
        If txtNom_7.Text = "" Then
        Else
            strNombreCuenta = txtNom_7.Text
            ' This is the deepest name box, for a code that includes txtAux3. Its parent is
            ' everything through txtAux2, at level 8.
            strCodigoDepende = txtCla.Text + txtGru.Text + txtCue.Text + txtSub.Text + txtAux.Text + txtAux1.Text + txtAux2.Text
            lngNivel = 8
            If strNombreCuenta <> "" Then
                m_blnCuentaNueva = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resolves the Clase segment. It first sets strNaturaleza and then looks up the one-character
    ''' code for the current year. A missing row leads to the create question. A row with rec_mov
    ''' "S" stops the walk. A row with nat_cue "S" opens frmSelTercero. Any other row locks Clase
    ''' and moves on to Grupo.
    ''' </summary>
    Private Sub txtCla_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCla.Leave
        ' A runtime error, for example a failed query, jumps to PError. PError passes an empty
        ' string to f_blnError, ignores its result and leaves the handler, so later boxes may stay
        ' disabled.
        On Error GoTo PError
        Dim dtCodigo As DataTable

        ' An empty box is skipped without a lookup, so tabbing past Clase leaves strNaturaleza and
        ' every other box untouched.
        If txtCla.Text = "" Then
            Exit Sub
        Else
            ' Val reads the leading number. Example: Clase "6" falls in 5–7 and gives "D", "3"
            ' gives "C", and "8" or a letter matches no branch.
            If Val(txtCla.Text) = 1 Then
                strNaturaleza = "D"
            ElseIf Val(txtCla.Text) >= 5 And Val(txtCla.Text) <= 7 Then
                strNaturaleza = "D"
            ElseIf Val(txtCla.Text) >= 2 And Val(txtCla.Text) <= 4 Then
                strNaturaleza = "C"
            End If

            ' The lookup matches the exact code and year; only the first returned row is read
            ' below.
            dtCodigo = f_dtDataTable("SELECT ANNO_PRE, COD_CUE, NOM_CUE, REC_MOV, NAT_CUE FROM PRESUPUESTO WHERE cod_cue='" & Replace(txtCla.Text, "'", "''") & "' AND anno_pre=" & g_intAñoActual & ";", g_strConexion)

            If dtCodigo.Rows.Count = 0 Then
                ' No closes and disposes the whole form, dropping everything typed. Yes enables
                ' txtNom_0 and moves focus there so the new Clase can be named.
                If MsgBox("No existe, desea crearlo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Application.Info.ProductName) = MsgBoxResult.No Then
                    Me.Close()
                    Exit Sub
                Else
                    txtNom_0.Enabled = True
                    txtNom_0.Focus()
                End If
            Else
                ' A found row with rec_mov "S" stops the walk here: the message shows, focus
                ' returns to this box, and no further box is enabled.
                If dtCodigo.Rows(0).Item("Rec_Mov") = "S" Then
                    MsgBox("Ya posee movimiento.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                    txtCla.Focus()
                    Exit Sub
                End If

                ' When the stored nat_cue is "S", frmSelTercero opens modally first. After it
                ' closes, the create question is asked, and Yes calls txtNom_0_Leave directly, so
                ' whatever txtNom_0 holds at that moment is recorded as name, parent "-" and level
                ' 1.
                If dtCodigo.Rows(0).Item("nat_cue") = "S" Then
                    frmSelTercero.ShowDialog()
                    If MsgBox("No existe, desea crearlo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Application.Info.ProductName) = MsgBoxResult.No Then
                        Me.Close()
                        Exit Sub
                    Else
                        txtNom_0_Leave(Nothing, Nothing)
                    End If
                Else
                    ' Locking Clase keeps the prefix that later lookups are built on. Setting
                    ' txtNom_0.Text from code does not raise its Leave, so the name fields keep
                    ' their earlier values.
                    txtCla.Enabled = False
                    txtNom_0.Text = dtCodigo.Rows(0).Item("Nom_Cue")
                    txtGru.Enabled = True
                    txtGru.Focus()
                End If

            End If
        End If

        On Error GoTo 0
        Exit Sub
PError:
        Dim strError As String : strError = ""
        If f_blnError(strError) Then
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Same pattern as txtCla_Leave, applied to the prefix Clase plus Grupo. It does not touch
    ''' strNaturaleza.
    ''' </summary>
    Private Sub txtGru_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGru.Leave
        On Error GoTo PError
        Dim dtCodigo As DataTable

        If txtGru.Text = "" Then
            Exit Sub
        Else

            dtCodigo = f_dtDataTable("SELECT ANNO_PRE, COD_CUE, NOM_CUE, REC_MOV, NAT_CUE FROM PRESUPUESTO WHERE cod_cue='" & Replace(txtCla.Text & txtGru.Text, "'", "''") & "' AND anno_pre=" & g_intAñoActual & ";", g_strConexion)

            If dtCodigo.Rows.Count = 0 Then
                If MsgBox("No existe, desea crearlo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Application.Info.ProductName) = MsgBoxResult.No Then
                    Me.Close()
                    Exit Sub
                Else
                    txtNom_1.Enabled = True
                    txtNom_1.Focus()
                    strNombreCuenta = ""
                End If
            Else
                If dtCodigo.Rows(0).Item("Rec_Mov") = "S" Then
                    MsgBox("Ya posee movimiento.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                    txtGru.Focus()
                    Exit Sub
                End If

                If dtCodigo.Rows(0).Item("nat_cue") = "S" Then
                    frmSelTercero.ShowDialog()
                    If MsgBox("No existe, desea crearlo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Application.Info.ProductName) = MsgBoxResult.No Then
                        Me.Close()
                        Exit Sub
                    Else
                        txtNom_1_Leave(Nothing, Nothing)
                    End If
                Else
                    ' Locks Grupo and hands focus to Cuenta, so segments are entered in order.
                    ' Going back would need the locked boxes re-enabled.
                    txtNom_1.Text = dtCodigo.Rows(0).Item("Nom_Cue")
                    txtGru.Enabled = False
                    txtCue.Enabled = True
                    txtCue.Focus()
                End If
            End If
        End If

        On Error GoTo 0
        Exit Sub
PError:
        Dim strError As String : strError = ""
        If f_blnError(strError) Then
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Same pattern, applied to the prefix through Cuenta.
    ''' </summary>
    Private Sub txtCue_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCue.Leave
        On Error GoTo PError
        Dim dtCodigo As DataTable

        If txtCue.Text = "" Then
            Exit Sub
        Else
            ' From Cuenta down, each segment is first replaced in its box by f_strCompletarCeros
            ' with width 2. The lookup, the later lookups and the saved code then all use the
            ' rewritten text, while Clase and Grupo are used as typed.
            txtCue.Text = f_strCompletarCeros(txtCue.Text, 2)

            dtCodigo = f_dtDataTable("SELECT ANNO_PRE, COD_CUE, NOM_CUE, REC_MOV, NAT_CUE FROM PRESUPUESTO WHERE cod_cue='" & Replace(txtCla.Text & txtGru.Text & txtCue.Text, "'", "''") & "' AND anno_pre=" & g_intAñoActual & ";", g_strConexion)

            If dtCodigo.Rows.Count = 0 Then
                If MsgBox("No existe, desea crearlo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Application.Info.ProductName) = MsgBoxResult.No Then
                    Me.Close()
                    Exit Sub
                Else
                    txtNom_2.Enabled = True
                    txtNom_2.Focus()
                    strNombreCuenta = ""
                End If
            Else
                If dtCodigo.Rows(0).Item("Rec_Mov") = "S" Then
                    MsgBox("Ya posee movimiento.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                    txtCue.Focus()
                    Exit Sub
                End If

                If dtCodigo.Rows(0).Item("nat_cue") = "S" Then
                    frmSelTercero.ShowDialog()
                    If MsgBox("No existe, desea crearlo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Application.Info.ProductName) = MsgBoxResult.No Then
                        Me.Close()
                        Exit Sub
                    Else
                        txtNom_2_Leave(Nothing, Nothing)
                    End If
                Else
                    txtNom_2.Text = dtCodigo.Rows(0).Item("Nom_Cue")
                    txtCue.Enabled = False
                    txtSub.Enabled = True
                    txtSub.Focus()
                End If
            End If
        End If
        On Error GoTo 0
        Exit Sub
PError:
        Dim strError As String : strError = ""
        If f_blnError(strError) Then
        End If
        On Error GoTo 0
    End Sub


    ''' <summary>
    ''' Same pattern, applied to the prefix through Sub.
    ''' </summary>
    Private Sub txtSub_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSub.Leave
        On Error GoTo PError
        Dim dtCodigo As DataTable

        If txtSub.Text = "" Then
            Exit Sub
        Else
            txtSub.Text = f_strCompletarCeros(txtSub.Text, 2)

            dtCodigo = f_dtDataTable("SELECT ANNO_PRE, COD_CUE, NOM_CUE, REC_MOV, NAT_CUE FROM PRESUPUESTO WHERE cod_cue='" & Replace(txtCla.Text & txtGru.Text & txtCue.Text & txtSub.Text, "'", "''") & "' AND anno_pre=" & g_intAñoActual & ";", g_strConexion)

            If dtCodigo.Rows.Count = 0 Then
                If MsgBox("No existe, desea crearlo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Application.Info.ProductName) = MsgBoxResult.No Then
                    Me.Close()
                    Exit Sub
                Else
                    txtNom_3.Enabled = True
                    txtNom_3.Focus()
                    strNombreCuenta = ""
                End If
            Else
                If dtCodigo.Rows(0).Item("Rec_Mov") = "S" Then
                    MsgBox("Ya posee movimiento.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                    txtSub.Focus()
                    Exit Sub
                End If

                If dtCodigo.Rows(0).Item("nat_cue") = "S" Then
                    frmSelTercero.ShowDialog()
                    If MsgBox("No existe, desea crearlo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Application.Info.ProductName) = MsgBoxResult.No Then
                        Me.Close()
                        Exit Sub
                    Else
                        txtNom_3_Leave(Nothing, Nothing)
                    End If
                Else
                    txtNom_3.Text = dtCodigo.Rows(0).Item("Nom_Cue")
                    txtSub.Enabled = False
                    txtAux.Enabled = True
                    txtAux.Focus()
                End If
            End If
        End If

        On Error GoTo 0
        Exit Sub
PError:
        Dim strError As String : strError = ""
        If f_blnError(strError) Then
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Same pattern, applied to the prefix through txtAux.
    ''' </summary>
    Private Sub txtAux_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAux.Leave
        On Error GoTo PError
        Dim dtCodigo As DataTable

        If txtAux.Text = "" Then
            Exit Sub
        Else
            txtAux.Text = f_strCompletarCeros(txtAux.Text, 2)

            dtCodigo = f_dtDataTable("SELECT ANNO_PRE, COD_CUE, NOM_CUE, REC_MOV, NAT_CUE FROM PRESUPUESTO WHERE cod_cue='" & Replace(txtCla.Text & txtGru.Text & txtCue.Text & txtSub.Text & txtAux.Text, "'", "''") & "' AND anno_pre=" & g_intAñoActual & ";", g_strConexion)

            If dtCodigo.Rows.Count = 0 Then
                If MsgBox("No existe, desea crearlo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Application.Info.ProductName) = MsgBoxResult.No Then
                    Me.Close()
                    Exit Sub
                Else
                    txtNom_4.Enabled = True
                    txtNom_4.Focus()
                    strNombreCuenta = ""
                End If
            Else
                If dtCodigo.Rows(0).Item("Rec_Mov") = "S" Then
                    MsgBox("Ya posee movimiento.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                    txtAux.Focus()
                    Exit Sub
                End If

                If dtCodigo.Rows(0).Item("nat_cue") = "S" Then
                    frmSelTercero.ShowDialog()
                    If MsgBox("No existe, desea crearlo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Application.Info.ProductName) = MsgBoxResult.No Then
                        Me.Close()
                        Exit Sub
                    Else
                        txtNom_4_Leave(Nothing, Nothing)
                    End If
                Else
                    txtNom_4.Text = dtCodigo.Rows(0).Item("nom_cue")
                    txtAux.Enabled = False
                    txtAux1.Enabled = True
                    txtAux1.Focus()
                End If
            End If
        End If

        On Error GoTo 0
        Exit Sub
PError:
        Dim strError As String : strError = ""
        If f_blnError(strError) Then
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Same pattern, applied to the prefix through txtAux1.
    ''' </summary>
    Private Sub txtAux1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAux1.Leave
        On Error GoTo PError
        Dim dtCodigo As DataTable

        If txtAux1.Text = "" Then
            Exit Sub
        Else
            txtAux1.Text = f_strCompletarCeros(txtAux1.Text, 2)

            dtCodigo = f_dtDataTable("SELECT ANNO_PRE, COD_CUE, NOM_CUE, REC_MOV, NAT_CUE FROM PRESUPUESTO WHERE cod_cue='" & Replace(txtCla.Text & txtGru.Text & txtCue.Text & txtSub.Text & txtAux.Text & txtAux1.Text, "'", "''") & "' AND anno_pre=" & g_intAñoActual & ";", g_strConexion)

            If dtCodigo.Rows.Count = 0 Then
                If MsgBox("No existe, desea crearlo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Application.Info.ProductName) = MsgBoxResult.No Then
                    Me.Close()
                    Exit Sub
                Else
                    txtNom_5.Enabled = True
                    txtNom_5.Focus()
                    strNombreCuenta = ""
                End If
            Else
                If dtCodigo.Rows(0).Item("Rec_Mov") = "S" Then
                    MsgBox("Ya posee movimiento.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                    txtAux1.Focus()
                    Exit Sub
                End If

                If dtCodigo.Rows(0).Item("nat_cue") = "S" Then
                    frmSelTercero.ShowDialog()
                    If MsgBox("No existe, desea crearlo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Application.Info.ProductName) = MsgBoxResult.No Then
                        Me.Close()
                        Exit Sub
                    Else
                        txtNom_5_Leave(Nothing, Nothing)
                    End If
                Else
                    txtNom_5.Text = dtCodigo.Rows(0).Item("Nom_Cue")
                    ' On a found row this branch only locks txtAux1. Unlike the boxes above, it
                    ' enables and focuses no next code box.
                    txtAux1.Enabled = False
                End If
            End If
        End If

        On Error GoTo 0
        Exit Sub
PError:
        Dim strError As String : strError = ""
        If f_blnError(strError) Then
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Same pattern, applied to the prefix through txtAux2. A found row again only locks this box.
    ''' </summary>
    Private Sub txtAux2_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAux2.Leave
        On Error GoTo PError
        Dim dtCodigo As DataTable

        If txtAux2.Text = "" Then
            Exit Sub
        Else
            txtAux2.Text = f_strCompletarCeros(txtAux2.Text, 2)

            dtCodigo = f_dtDataTable("SELECT ANNO_PRE, COD_CUE, NOM_CUE, REC_MOV, NAT_CUE FROM PRESUPUESTO WHERE cod_cue='" & Replace(txtCla.Text & txtGru.Text & txtCue.Text & txtSub.Text & txtAux.Text & txtAux1.Text & txtAux2.Text, "'", "''") & "' AND anno_pre=" & g_intAñoActual & ";", g_strConexion)

            If dtCodigo.Rows.Count = 0 Then
                If MsgBox("No existe, desea crearlo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Application.Info.ProductName) = MsgBoxResult.No Then
                    Me.Close()
                    Exit Sub
                Else
                    txtNom_6.Enabled = True
                    txtNom_6.Focus()
                    strNombreCuenta = ""
                End If
            Else
                If dtCodigo.Rows(0).Item("Rec_Mov") = "S" Then
                    MsgBox("Ya posee movimiento.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                    txtAux2.Focus()
                    Exit Sub
                End If

                If dtCodigo.Rows(0).Item("nat_cue") = "S" Then
                    frmSelTercero.ShowDialog()
                    If MsgBox("No existe, desea crearlo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Application.Info.ProductName) = MsgBoxResult.No Then
                        Me.Close()
                        Exit Sub
                    Else
                        txtNom_6_Leave(Nothing, Nothing)
                    End If
                Else
                    txtNom_6.Text = dtCodigo.Rows(0).Item("Nom_Cue")
                    txtAux2.Enabled = False
                End If

            End If
        End If

        On Error GoTo 0
        Exit Sub
PError:
        Dim strError As String : strError = ""
        If f_blnError(strError) Then
        End If
        On Error GoTo 0
    End Sub


    ''' <summary>
    ''' This is the deepest segment and the only lookup that includes txtAux3, so its prefix matches
    ''' the full code that btnAceptar_Click checks and inserts.
    ''' </summary>
    Private Sub txtAux3_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAux3.Leave
        On Error GoTo PError
        Dim dtCodigo As DataTable

        If txtAux3.Text = "" Then
            Exit Sub
        Else
            ' The rewritten txtAux3 text is what the Trim join in btnAceptar_Click picks up for
            ' both the duplicate check and the insert.
            txtAux3.Text = f_strCompletarCeros(txtAux3.Text, 2)

            dtCodigo = f_dtDataTable("SELECT ANNO_PRE, COD_CUE, NOM_CUE, REC_MOV, NAT_CUE FROM PRESUPUESTO WHERE cod_cue='" & Replace(txtCla.Text & txtGru.Text & txtCue.Text & txtSub.Text & txtAux.Text & txtAux1.Text & txtAux2.Text & txtAux3.Text, "'", "''") & "' AND anno_pre=" & g_intAñoActual & ";", g_strConexion)

            If dtCodigo.Rows.Count = 0 Then
                If MsgBox("No existe, desea crearlo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Application.Info.ProductName) = MsgBoxResult.No Then
                    Me.Close()
                    Exit Sub
                Else
                    txtNom_7.Enabled = True
                    txtNom_7.Focus()
                    strNombreCuenta = ""
                End If
            Else
                If dtCodigo.Rows(0).Item("Rec_Mov") = "S" Then
                    MsgBox("Ya posee movimiento.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                    txtAux3.Focus()
                    Exit Sub
                End If

                If dtCodigo.Rows(0).Item("nat_cue") = "S" Then
                    frmSelTercero.ShowDialog()
                    If MsgBox("No existe, desea crearlo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Application.Info.ProductName) = MsgBoxResult.No Then
                        Me.Close()
                        Exit Sub
                    Else
                        txtNom_7_Leave(Nothing, Nothing)
                    End If
                Else
                    txtNom_7.Text = dtCodigo.Rows(0).Item("Nom_Cue")
                    txtAux3.Enabled = False
                End If

            End If
        End If

        On Error GoTo 0
        Exit Sub
PError:
        Dim strError As String : strError = ""
        If f_blnError(strError) Then
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Checks that the typed code exists as cod_cue in PRESUPUESTO for any year, since no anno_pre
    ''' filter is applied. A missing code shows a message and returns focus to this box; an empty
    ''' box is not checked.
    ''' </summary>
    Private Sub txtCodigoPresupuesto_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoPresupuesto.Leave
        Dim dtPre As DataTable

        If txtCodigoPresupuesto.Text <> "" Then
            dtPre = f_dtDataTable("SELECT * FROM PRESUPUESTO WHERE cod_cue ='" & Replace(txtCodigoPresupuesto.Text, "'", "''") & "'", g_strConexion)

            If dtPre.Rows.Count = 0 Then
                MsgBox("El código que desea asignar no existe en el presupuesto.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                txtCodigoPresupuesto.Focus()
                Exit Sub
            End If
        End If
    End Sub

    Private Sub frmNueCuentaPresupuesto_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    Private Sub txtNom_0_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNom_0.TextChanged

    End Sub

    Private Sub txtNom_1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNom_1.TextChanged

    End Sub

    Private Sub txtCla_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCla.TextChanged

    End Sub

    Private Sub txtNom_3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNom_3.TextChanged

    End Sub
End Class
