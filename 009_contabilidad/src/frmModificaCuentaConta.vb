''' <summary>
''' Edits one chart-of-accounts entry: its name, movement and third-party flags, nature, cost flag,
''' NIIF flags and opening debit, credit and balance. When shown, it reads the previous values from
''' the current row of frmPlanContable's grid, and it checks its movement setting against existing
''' subaccounts and vouchers. Leaving the debit or credit boxes keeps only one of them positive and
''' recomputes the balance through Saldo. On accept, it updates either Contabilidad or
''' Contabilidad_NIIF inside g_Tran, commits, refreshes the plan grid and closes. Any error rolls
''' the transaction back.
''' </summary>
Public Class frmModificaCuentaConta
    ''' <summary>
    ''' Opening balance, debit and credit as they were in the plan grid, captured in the Shown
    ''' handler; btnAceptar_Click compares the new figures against them.
    ''' </summary>
    Dim dSalAnterior, dDebAnterior, dCreAnterior As Double
    ''' <summary>
    ''' Filled by btnAceptar_Click only when a third-party code is present.
    ''' </summary>
    Dim dDifSaldo, dDifDebito, dDifCredito, dDif As Double
    ''' <summary>
    ''' sNatCueAnterior holds the nature read from the grid row in the Shown handler.
    ''' </summary>
    Dim sAuxCod, sNatCueAnterior As String
    ''' <summary>
    ''' Original Rec_Mov value from the grid row, restored by cboMov_Leave when the account already
    ''' appears in vouchers.
    ''' </summary>
    Dim strMovimientoCuenta As String

    ''' <summary>
    ''' Signs the balance by nature. A debit counts as positive for a "D" account and negative for a
    ''' "C" account, and a credit the other way round. For example, nature "C" with debit 150 gives
    ''' a balance of -150 in N2 format. Debit is tested before credit. If neither amount is
    ''' positive, or the nature is neither "D" nor "C", the first block leaves txtSaldo as it was.
    ''' Both amounts at zero then force it to 0.
    ''' </summary>
    Private Sub Saldo()
        If cboNat.Text = "D" And pg.f_Val(txtDeb.Text) > 0 Then
            txtSaldo.Text = Format(pg.f_Val(txtDeb.Text), "N2")
        ElseIf cboNat.Text = "C" And pg.f_Val(txtDeb.Text) > 0 Then
            txtSaldo.Text = Format((pg.f_Val(txtDeb.Text)) * -1, "N2")
        ElseIf cboNat.Text = "D" And pg.f_Val(txtCre.Text) > 0 Then
            txtSaldo.Text = Format((pg.f_Val(txtCre.Text)) * -1, "N2")
        ElseIf cboNat.Text = "C" And pg.f_Val(txtCre.Text) > 0 Then
            txtSaldo.Text = Format(pg.f_Val(txtCre.Text), "N2")
        End If
        If pg.f_Val(txtDeb.Text) = 0 And pg.f_Val(txtCre.Text) = 0 Then
            txtSaldo.Text = Format(0, "N2")
        End If
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        On Error GoTo L0
        Dim strTipCue As String
        Dim strNIIF As String
        Dim strAjusteNIIF As String

        ' Recomputed before saving so that sal_0 matches the current nature, because the nature
        ' combo has no handler of its own that updates the balance.
        Saldo()
        If MsgBox("Desea guardar los cambios realizados?.", MsgBoxStyle.Information + MsgBoxStyle.YesNo, My.Application.Info.ProductName) = MsgBoxResult.No Then
            Exit Sub
        End If

        ' The transaction begins only after the user confirms, so declining leaves nothing open.
        ' The update runs on cn under g_Tran.
        g_Tran = cn.BeginTransaction
        Cursor.Current = Cursors.WaitCursor

        ' Movement "N" maps to account type "M"; any other movement value maps to "A".
        If cboMov.Text = "N" Then
            strTipCue = "M"
        Else
            strTipCue = "A"
        End If

        If rbtno.Checked = True Then
            strNIIF = "N"
        Else
            strNIIF = "S"
        End If

        If rbtno1.Checked = True Then
            strAjusteNIIF = "N"
        Else
            strAjusteNIIF = "S"
        End If

        ' rbtsi1 selects the Contabilidad table, otherwise the row goes to Contabilidad_NIIF.
        ' Either way the row is matched by account code, current year and third-party code, and
        ' single quotes in the text fields are doubled. pid_ter is always written as "N".
        If rbtsi1.Checked = True Then
            SqlS.f_intSQL("UPDATE Contabilidad SET " & _
                     "nom_cue='" & Replace(Me.txtNombre.Text, "'", "''") & "'," & _
                     "nom_cue_niif='" & Replace(txtnombreniif.Text, "'", "''") & "'," & _
                     "rec_mov='" & Me.cboMov.Text & "'," & _
                     "aux_ter='" & Me.cboAuxT.Text & "'," & _
                     "pid_ter='" & "N" & "'," & _
                     "tip_cuenta='" & strTipCue & "'," & _
                     "nat_cue='" & Me.cboNat.Text & "'," & _
                     "pid_costo='" & Me.cbocosto.Text & "'," & _
                     "deb_0='" & Str(txtDeb.Text) & "'," & _
                     "cre_0='" & Str(txtCre.Text) & "'," & _
                     "niif='" & strNIIF & "'," & _
                     "tradicional='" & strAjusteNIIF & "'," & _
                     "sal_0='" & Str(txtSaldo.Text) & "'" & _
                     " WHERE cod_cue='" & Replace(Me.txtCodCue.Text, "'", "''") & "' AND " & _
                     "anno_con=" & g_intAñoActual & " AND " & _
                     " cod_ter='" & Replace(txtCodTer.Text, "'", "''") & "';", cn, g_Tran)
        Else
            SqlS.f_intSQL("UPDATE Contabilidad_NIIF SET " & _
                     "nom_cue='" & Replace(Me.txtNombre.Text, "'", "''") & "'," & _
                     "nom_cue_niif='" & Replace(Me.txtNombre.Text, "'", "''") & "'," & _
                     "rec_mov='" & Me.cboMov.Text & "'," & _
                     "aux_ter='" & Me.cboAuxT.Text & "'," & _
                     "pid_ter='" & "N" & "'," & _
                     "tip_cuenta='" & strTipCue & "'," & _
                     "nat_cue='" & Me.cboNat.Text & "'," & _
                     "pid_costo='" & Me.cbocosto.Text & "'," & _
                     "deb_0='" & Str(txtDeb.Text) & "'," & _
                     "cre_0='" & Str(txtCre.Text) & "'," & _
                     "niif='" & strNIIF & "'," & _
                     "tradicional='" & strAjusteNIIF & "'," & _
                     "sal_0='" & Str(txtSaldo.Text) & "'" & _
                     " WHERE cod_cue='" & Replace(Me.txtCodCue.Text, "'", "''") & "' AND " & _
                     "anno_con=" & g_intAñoActual & " AND " & _
                     " cod_ter='" & Replace(txtCodTer.Text, "'", "''") & "';", cn, g_Tran)
        End If

        ' The differences are worked out only for an account with a third-party code. If the
        ' balance grew, each difference is new minus old, otherwise old minus new. Old balance 300
        ' and new 120 give dDifSaldo 180. Debit and credit differences follow the balance's
        ' direction, so they can come out negative.
        If txtCodTer.Text <> "" Then
            If dSalAnterior < pg.f_Val(txtSaldo.Text) Then
                dDifSaldo = pg.f_Val(txtSaldo.Text) - dSalAnterior
                dDifDebito = pg.f_Val(txtDeb.Text) - dDebAnterior
                dDifCredito = pg.f_Val(txtCre.Text) - dCreAnterior
            Else
                dDifSaldo = dSalAnterior - pg.f_Val(txtSaldo.Text)
                dDifDebito = dDebAnterior - pg.f_Val(txtDeb.Text)
                dDifCredito = dCreAnterior - pg.f_Val(txtCre.Text)
            End If
        End If

        ' A one-character account code takes this early exit, which does the same commit, refresh
        ' and close as the path after it.
        If Len(frmPlanContable.dgvPlanContable.Rows(frmPlanContable.dgvPlanContable.CurrentRow.Index).Cells("cod_cue").Value) = 1 Then
            Cursor.Current = Cursors.Arrow
            g_Tran.Commit()
            frmPlanContable.btnBuscar_Click(frmPlanContable.btnBuscar, New System.EventArgs())
            Me.Close()
            Exit Sub
        End If

        Cursor.Current = Cursors.Arrow
        g_Tran.Commit()
        ' Running the plan form's search handler reloads its grid so the edited values show once
        ' this form closes.
        frmPlanContable.btnBuscar_Click(frmPlanContable.btnBuscar, New System.EventArgs())
        Me.Close()

        Exit Sub
L0:
        Dim strError As String = ""
        ' The rollback happens only when pg.f_blnError returns true for the error trapped here.
        If pg.f_blnError(strError) Then
            SqlS.DeshacerTransaccion(g_Tran)
        End If


    End Sub

    Private Sub frmModificaCuentaConta_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Public Sub New()
        ' The combos exist only after InitializeComponent, so the defaults (second item of each)
        ' must be set afterwards.
        Me.InitializeComponent()
        cboMov.SelectedIndex = 1
        cboAuxT.SelectedIndex = 1
        cboNat.SelectedIndex = 1
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub cboMov_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMov.Leave
        Dim dtDatos, dtDatosAux As DataTable

        ' The prefix LIKE matches the account itself plus every account whose code starts with it,
        ' within this year and third party. More than one row therefore means subaccounts exist.
        dtDatos = SqlS.f_dtDataTable("SELECT ANNO_CON, COD_CUE, NOM_CUE, REC_MOV FROM CONTABILIDAD WHERE cod_cue LIKE '" & Replace(txtCodCue.Text, "'", "''") & "%' AND anno_con=" & g_intAñoActual & " AND cod_ter='" & Replace(txtCodTer.Text, "'", "''") & "';", g_strConexion)

        ' Looks for vouchers in the view that use the first returned account code in its year; any
        ' hit blocks a movement change.
        dtDatosAux = SqlS.f_dtDataTable("SELECT * FROM VIEW_CON_ENCABEZADO_DETALLE WHERE Cod_Cue ='" & Replace(CStr(dtDatos.Rows(0).Item("Cod_Cue")), "'", "''") & _
                                        "' AND " & _
                                        "YEAR(Fec_Enc) ='" & dtDatos.Rows(0).Item("anno_con") & _
                                        "'", g_strConexion)

        ' The original movement is restored before the subaccount checks, which are then skipped.
        If dtDatosAux.Rows.Count > 0 Then
            MsgBox("A la cuenta no se puede cambiar el movimiento por que ha sido usada en comprobantes.", MsgBoxStyle.Information, My.Application.Info.ProductName)

            pg.f_intEncontrarCombo(cboMov, strMovimientoCuenta)
            Exit Sub
        End If

        ' An account with subaccounts is forced back to "N". A lone account with a positive
        ' balance is forced back to "S".
        If dtDatos.Rows.Count > 1 And cboMov.Text <> "N" Then
            MsgBox("No se puede asignar movimiento, posee subcuentas.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            pg.f_intEncontrarCombo(cboMov, "N")
            Exit Sub
        Else
            If dtDatos.Rows.Count = 1 And cboMov.Text <> "S" And pg.f_Val(txtSaldo.Text) > 0 Then
                MsgBox("No se puede cambiar movimiento, la cuenta tiene un saldo mayor de 0.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, My.Application.Info.ProductName)
                pg.f_intEncontrarCombo(cboMov, "S")
                Exit Sub
            End If
        End If

        ' Choosing "S" re-enables both amount boxes, undoing any lock applied in the Shown
        ' handler.
        If cboMov.Text = "S" Then
            txtDeb.Enabled = True
            txtCre.Enabled = True
        End If

    End Sub

    Private Sub cboAuxT_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboAuxT.Leave
        ' An account with movement "S" cannot also be marked as auxiliary by third party, so that
        ' flag is reset to "N".
        If cboMov.Text = "S" And cboAuxT.Text = "S" Then
            MsgBox("La cuenta posee movimiento.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            pg.f_intEncontrarCombo(cboAuxT, "N")
            Exit Sub
        End If
    End Sub

    Private Sub txtDeb_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDeb.Leave
        ' An empty box becomes zero before formatting, so the positivity test below sees a number.
        If txtDeb.Text = "" Then txtDeb.Text = Format("0", "N2")
        txtDeb.Text = Format(txtDeb.Text, "N2")

        ' Debit and credit cannot both be positive. The box just left is zeroed and Saldo is not
        ' rerun in that branch.
        If pg.f_Val(txtDeb.Text) > 0 And pg.f_Val(txtCre.Text) > 0 Then
            MsgBox("Ya se asigno valor Crédito.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            txtDeb.Text = Format("0", "N2")
        Else
            Saldo()
        End If
    End Sub

    Private Sub txtCre_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCre.Leave
        If txtCre.Text = "" Then txtCre.Text = Format("0", "N2")
        txtCre.Text = Format(txtCre.Text, "N2")

        ' Mirror of the debit rule: a credit entered while a debit is positive is cleared.
        If pg.f_Val(txtDeb.Text) > 0 And pg.f_Val(txtCre.Text) > 0 Then
            MsgBox("Ya se asigno valor débito.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            txtCre.Text = Format("0", "N2")
        Else
            Saldo()
        End If
    End Sub

    Private Sub txtCodPre_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodPre.Leave
        Dim dt As DataTable
        ' An empty budget code is accepted. A code missing from PRESUPUESTO shows a message and
        ' returns focus here.
        If txtCodPre.Text <> "" Then
            dt = SqlS.f_dtDataTable("SELECT * FROM PRESUPUESTO WHERE cod_cue ='" & Replace(txtCodPre.Text, "'", "''") & _
                                    "'", g_strConexion)
            If dt.Rows.Count = 0 Then
                MsgBox("El código que desea asignar no existe en el presupuesto.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                Me.txtCodPre.Focus()
                Exit Sub
            End If
        End If
    End Sub

    Private Sub frmModificaCuentaConta_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Dim dt As DataTable
        ' Errors here are skipped silently. The previous values below are read before the
        ' movement checks run.
        On Error Resume Next
        ' A positive initial debit in the grid row locks credit entry, otherwise a positive
        ' initial credit locks debit entry. With both at zero, both boxes stay editable.
        If frmPlanContable.dgvPlanContable.Rows(frmPlanContable.dgvPlanContable.CurrentRow.Index).Cells("deb_ini").Value > 0 Then
            txtCre.Enabled = False
        ElseIf frmPlanContable.dgvPlanContable.Rows(frmPlanContable.dgvPlanContable.CurrentRow.Index).Cells("cre_ini").Value > 0 Then
            txtDeb.Enabled = False
        End If

        ' Unlike cboMov_Leave, this count has no third-party filter, so it counts subaccounts for
        ' every third party in the year.
        dt = SqlS.f_dtDataTable("SELECT * FROM Contabilidad WHERE cod_cue LIKE '" & Replace(Me.txtCodCue.Text, "'", "''") & _
                                "%' AND " & _
                                "anno_con=" & g_intAñoActual & ";", g_strConexion)

        dSalAnterior = frmPlanContable.dgvPlanContable.Rows(frmPlanContable.dgvPlanContable.CurrentRow.Index).Cells("Sal_0").Value
        dDebAnterior = frmPlanContable.dgvPlanContable.Rows(frmPlanContable.dgvPlanContable.CurrentRow.Index).Cells("Deb_0").Value
        dCreAnterior = frmPlanContable.dgvPlanContable.Rows(frmPlanContable.dgvPlanContable.CurrentRow.Index).Cells("Cre_0").Value
        sNatCueAnterior = frmPlanContable.dgvPlanContable.Rows(frmPlanContable.dgvPlanContable.CurrentRow.Index).Cells("Nat_Cue").Value
        strMovimientoCuenta = frmPlanContable.dgvPlanContable.Rows(frmPlanContable.dgvPlanContable.CurrentRow.Index).Cells("Rec_Mov").Value

        ' The same movement rules as cboMov_Leave, with focus moved back to the movement combo
        ' after a correction.
        If dt.Rows.Count > 1 And cboMov.Text <> "N" Then
            MsgBox("No se puede asignar movimiento, posee subcuentas.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            pg.f_intEncontrarCombo(cboMov, "N")
            Me.cboMov.Focus()
            Exit Sub
        Else
            If dt.Rows.Count = 1 And cboMov.Text <> "S" And pg.f_Val(txtSaldo.Text) > 0 Then
                MsgBox("No se puede cambiar movimiento, la cuenta es mayor de 0.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                pg.f_intEncontrarCombo(cboMov, "S")
                Me.cboMov.Focus()
                Exit Sub
            End If
        End If

    End Sub

    ''' <summary>
    ''' The radio buttons need no live handling; rbtno, rbtno1 and rbtsi1 are read only when saving
    ''' in btnAceptar_Click.
    ''' </summary>
    Private Sub rbtsi_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtsi.CheckedChanged

    End Sub

    Private Sub frmModificaCuentaConta_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    Private Sub rbtno_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtno.CheckedChanged

    End Sub

    Private Sub GroupBox3_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox3.Enter

    End Sub

    Private Sub rbtno1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtno1.CheckedChanged

    End Sub

    Private Sub rbtsi1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtsi1.CheckedChanged

    End Sub
End Class
