''' <summary>
''' Edits one budget account for the current year, using the row selected in frmPresupuesto's grid
''' as the starting point. When the form is shown, it saves that row's previous balance, debit,
''' credit and movement into form-level fields and applies the subaccount rules to the movement
''' combo. The leave handlers on the debit and credit boxes keep only one side above zero and call
''' Saldo to recompute the signed balance. Accept writes PRESUPUESTO and, when a third-party code is
''' filled in, adjusts the Contabilidad initial values by comparing against the saved previous
''' values. Both writes run inside one transaction on cn.
''' </summary>
Public Class frmModificaCuentapresupuesto
    Dim dSalAnterior As Double
    Dim dDebAnterior As Double
    Dim dCreAnterior As Double
    ''' <summary>
    ''' Filled only by the accept handler. The direction of all three differences follows the
    ''' balance comparison, not each field's own change, so a debit difference can come out
    ''' negative.
    ''' </summary>
    Dim dDifSaldo As Double
    Dim dDifDebito As Double
    Dim dDifCredito As Double
    Dim dDif As Double
    Dim sAuxCod As String
    Dim sNatCueAnterior As String
    Dim strMovimientoCuenta As String
    ''' <summary>
    ''' The sign of the balance comes from nature and side. Nature D with a debit gives a positive
    ''' balance, and nature C with a debit gives a negative one. Credits work the other way: nature
    ''' C with a credit of 500 gives 500.00, and nature D with a credit of 500 gives -500.00. Debit
    ''' is checked first. If the nature is neither D nor C, the balance text is left unchanged.
    ''' </summary>
    Private Sub Saldo()
        If cboNat.Text = "D" And f_Val(txtDeb.Text) > 0 Then
            txtSaldo.Text = Format(f_Val(txtDeb.Text), "N2")
        ElseIf cboNat.Text = "C" And f_Val(txtDeb.Text) > 0 Then
            txtSaldo.Text = Format((f_Val(txtDeb.Text) * -1), "N2")
        ElseIf cboNat.Text = "D" And f_Val(txtCre.Text) > 0 Then
            txtSaldo.Text = Format((f_Val(txtCre.Text) * -1), "N2")
        ElseIf cboNat.Text = "C" And f_Val(txtCre.Text) > 0 Then
            txtSaldo.Text = Format(f_Val(txtCre.Text), "N2")
        End If
        ' This overrides any earlier branch, so two zero amounts always show 0.00.
        If f_Val(txtDeb.Text) = 0 And f_Val(txtCre.Text) = 0 Then
            txtSaldo.Text = Format(0, "N2")
        End If
    End Sub
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        On Error GoTo pdiError
        ' The balance is recomputed before saving so that APR_INI matches the current amounts and
        ' nature, even if the amount boxes were never left.
        Call Saldo()
        If MsgBox("Desea guardar los cambios realizados?.", vbInformation + vbYesNo, My.Application.Info.ProductName) = vbNo Then
            Exit Sub
        End If
        ' The transaction starts only after the user confirms. Every write below passes cn and
        ' g_Tran, and both success exits commit. The error path hands the transaction to
        ' DeshacerTransaccion only when f_blnError returns true.
        g_Tran = cn.BeginTransaction
        Cursor.Current = Cursors.WaitCursor
        SqlS.f_intSQL("UPDATE PRESUPUESTO SET nom_cue='" & Replace(txtNombre.Text, "'", "''") & "',rec_mov='" & Replace(cboMov.Text, "'", "''") & "',nat_cue='" & Replace(cboNat.Text, "'", "''") & "',deb_INI='" & Str(txtDeb.Text) & "',cre_INI='" & Str(txtCre.Text) & "',APR_INI='" & Str(txtSaldo.Text) & "' WHERE cod_cue='" & Replace(txtCodCue.Text, "'", "''") & "' AND anno_pre=" & g_intAñoActual & " ", cn, g_Tran)
        If txtCodTer.Text <> "" Then
            If dSalAnterior < f_Val(txtSaldo.Text) Then
                dDifSaldo = f_Val(txtSaldo.Text) - dSalAnterior
                dDifDebito = f_Val(txtDeb.Text) - dDebAnterior
                dDifCredito = f_Val(txtCre.Text) - dCreAnterior
            Else
                dDifSaldo = dSalAnterior - f_Val(txtSaldo.Text)
                dDifDebito = dDebAnterior - f_Val(txtDeb.Text)
                dDifCredito = dCreAnterior - f_Val(txtCre.Text)
            End If
            ' The base values come from Rows(0) of this query. An empty result raises an error
            ' there, and control jumps to pdiError.
            Dim rsPresupuesto As DataTable = SqlS.f_dtDataTable("SELECT * FROM PRESUPUESTO WHERE cod_cue='" & Replace(txtCodCue.Text, "'", "''") & "' AND anno_pre=" & g_intAñoActual & " ", g_strConexion)
            ' With no previous balance, the full new debit, credit and balance are added on top of
            ' the PRESUPUESTO values instead of differences.
            If dSalAnterior = 0 Then
                SqlS.f_intSQL("UPDATE Contabilidad SET deb_ini='" & Str(f_Val(rsPresupuesto.Rows(0)("deb_ini")) + f_Val(txtDeb.Text)) & "',cre_ini='" & Str(f_Val(rsPresupuesto.Rows(0)("cre_ini")) + f_Val(txtCre.Text)) & "',apr_ini='" & Str(f_Val(rsPresupuesto.Rows(0)("apr_ini")) + f_Val(txtSaldo.Text)) & "' WHERE cod_cue='" & Replace(txtCodCue.Text, "'", "''") & "' AND anno_pre=" & g_intAñoActual & " ", cn, g_Tran)
            Else
                If dSalAnterior < f_Val(txtSaldo.Text) Then
                    SqlS.f_intSQL("UPDATE Contabilidad SET deb_ini='" & Str(f_Val(rsPresupuesto.Rows(0)("deb_ini")) + dDifDebito) & "',cre_ini='" & Str(f_Val(rsPresupuesto.Rows(0)("cre_ini")) + dDifCredito) & "',apr_ini='" & Str(f_Val(rsPresupuesto.Rows(0)("apr_ini")) + dDifSaldo) & "' WHERE cod_cue='" & Replace(txtCodCue.Text, "'", "''") & "' AND anno_pre=" & g_intAñoActual & " ", cn, g_Tran)
                Else
                    SqlS.f_intSQL("UPDATE Contabilidad SET deb_ini='" & Str(f_Val(rsPresupuesto.Rows(0)("deb_ini")) - dDifDebito) & "',cre_ini='" & Str(f_Val(rsPresupuesto.Rows(0)("cre_ini")) - dDifCredito) & "',apr_ini='" & Str(f_Val(rsPresupuesto.Rows(0)("apr_ini")) - dDifSaldo) & "' WHERE cod_cue='" & Replace(txtCodCue.Text, "'", "''") & "' AND anno_pre=" & g_intAñoActual & " ", cn, g_Tran)
                End If
            End If
        End If
        ' For a one-character account code, the handler commits and returns without refreshing the
        ' parent grid or closing the form.
        If Len(frmPresupuesto.dgvPlanContable.Rows(frmPresupuesto.dgvPlanContable.CurrentRow.Index).Cells("cod_cue").Value) = 1 Then
            Cursor.Current = Cursors.Arrow
            g_Tran.Commit()
            Exit Sub
        End If
        Cursor.Current = Cursors.Arrow
        g_Tran.Commit()
        ' The parent grid is reloaded by invoking its search handler directly, then this form
        ' closes.
        Call frmPresupuesto.btnBuscar_Click(frmPresupuesto.btnBuscar, New System.EventArgs())
        Me.Close()
        Exit Sub
pdiError:
        Dim sMsg As String = ""
        If f_blnError(sMsg) Then
            Call SqlS.DeshacerTransaccion(g_Tran)
        End If
    End Sub
    ''' <summary>
    ''' Disposes the form as soon as it closes, whichever button closed it.
    ''' </summary>
    Private Sub frmModificaCuentapresupuesto_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        MyBase.Dispose()
    End Sub
    Sub New()
        InitializeComponent()
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        cboMov.SelectedIndex = 1
        ' The combos start at index 1. The Shown handler may then force the movement combo to N or
        ' S.
        cboAuxT.SelectedIndex = 1
        cboNat.SelectedIndex = 1
    End Sub
    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub
    Private Sub cboMov_Leave(sender As Object, e As EventArgs) Handles cboMov.Leave
        ' Returns the account plus every code that begins with it (its subaccounts) for the
        ' current year. The row count drives the rules further down.
        Dim rsCuenta As DataTable = SqlS.f_dtDataTable("SELECT ANNO_PRE, COD_CUE, NOM_CUE, REC_MOV FROM PRESUPUESTO WHERE cod_cue LIKE '" & Replace(txtCodCue.Text, "'", "''") & "%' AND anno_pre=" & g_intAñoActual & " ", g_strConexion)
        ' Vouchers are looked up by the first matching row's code and year. If any exist, the
        ' movement reverts to the value saved in the Shown handler.
        Dim rsComprobante As DataTable = SqlS.f_dtDataTable("SELECT * FROM VIEW_CON_ENCABEZADO_DETALLE WHERE Cod_Cue =" & "'" & Replace(rsCuenta.Rows(0)("Cod_Cue") & "", "'", "''") & "' AND " & "YEAR(Fec_Enc) ='" & Replace(rsCuenta.Rows(0)("anno_pre") & "", "'", "''") & "'", g_strConexion)
        If rsComprobante.Rows.Count > 0 Then
            MsgBox("A la cuenta no se puede cambiar el movimiento por que ha sido usada en comprobantes.", vbInformation, My.Application.Info.ProductName)
            f_intEncontrarCombo(cboMov, strMovimientoCuenta)
            Exit Sub
        End If

        ' More than one row means subaccounts exist, so movement must be N. A single row with a
        ' balance above zero must stay S. For example, code 11 with 1105 and 1110 gives three
        ' rows, which forces N. Only an accepted S enables both amount boxes.
        If rsCuenta.Rows.Count > 1 And cboMov.Text <> "N" Then
            MsgBox("No se puede asignar movimiento, posee subcuentas.", vbInformation, My.Application.Info.ProductName)
            Call f_intEncontrarCombo(cboMov, "N")
        ElseIf rsCuenta.Rows.Count = 1 And cboMov.Text <> "S" And f_Val(txtSaldo.Text) > 0 Then
            MsgBox("No se puede cambiar movimiento, la cuenta tiene un saldo mayor de 0.", vbInformation, My.Application.Info.ProductName)
            f_intEncontrarCombo(cboMov, "S")
        Else
            If cboMov.Text = "S" Then
                txtDeb.Enabled = True
                txtCre.Enabled = True
            End If
        End If
    End Sub
    Private Sub cboAuxT_Leave(sender As Object, e As EventArgs) Handles cboAuxT.Leave
        ' Movement S and auxiliary S cannot both be set, so the auxiliary value is reset to N.
        If cboMov.Text = "S" And cboAuxT.Text = "S" Then
            MsgBox("La cuenta posee movimiento.", vbInformation, My.Application.Info.ProductName)
            f_intEncontrarCombo(cboAuxT, "N")
            Exit Sub
        End If
    End Sub
    Private Sub txtDeb_Leave(sender As Object, e As EventArgs) Handles txtDeb.Leave
        ' Empty input becomes 0.00, and the text is normalised to two decimals before the check.
        If txtDeb.Text = "" Then txtDeb.Text = Format("0", "N2")
        txtDeb.Text = Format(txtDeb.Text, "N2")
        ' If a credit is already present, the debit is zeroed and Saldo is skipped, so the balance
        ' keeps its last value. For example, credit 300 and debit 50 leaves debit at 0.00.
        If f_Val(txtDeb.Text) > 0 And f_Val(txtCre.Text) > 0 Then
            MsgBox("Ya se asigno valor Crédito.", vbInformation, My.Application.Info.ProductName)
            txtDeb.Text = Format("0", "N2")
            Exit Sub
        Else
            Call Saldo()
        End If
    End Sub
    Private Sub txtCre_Leave(sender As Object, e As EventArgs) Handles txtCre.Leave
        If txtCre.Text = "" Then txtCre.Text = Format("0", "N2")
        txtCre.Text = Format(txtCre.Text, "N2")
        ' This mirrors the debit check: a credit entered while a debit exists is reset to 0.00
        ' without recomputing the balance.
        If f_Val(txtDeb.Text) > 0 And f_Val(txtCre.Text) > 0 Then
            MsgBox("Ya se asigno valor débito.", vbInformation, My.Application.Info.ProductName)
            txtCre.Text = Format("0", "N2")
            Exit Sub
        Else
            Call Saldo()
        End If
    End Sub
    Private Sub txtCodPre_Leave(sender As Object, e As EventArgs) Handles txtCodPre.Leave
        If txtCodPre.Text <> "" Then
            ' The existence check has no year filter, so a code from any year passes. On a miss,
            ' focus goes back to the box.
            Dim rsPresupuesto As DataTable = SqlS.f_dtDataTable("SELECT * FROM PRESUPUESTO WHERE cod_cue ='" & Replace(txtCodPre.Text, "'", "''") & "'", g_strConexion)
            If rsPresupuesto.Rows.Count = 0 Then
                MsgBox("El código que desea asignar no existe en el presupuesto.", vbInformation, My.Application.Info.ProductName)
                txtCodPre.Focus()
                Exit Sub
            End If
        End If
    End Sub
    Private Sub frmModificaCuentapresupuesto_Shown(sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Any failure here, such as no current row or an empty cell, skips to the next statement,
        ' so the fields below may keep their defaults.
        On Error Resume Next
        ' Whichever initial side is already above zero disables the opposite box.
        If frmPresupuesto.dgvPlanContable.Rows(frmPresupuesto.dgvPlanContable.CurrentRow.Index).Cells("deb_ini").Value > 0 Then
            txtCre.Enabled = False
        ElseIf frmPresupuesto.dgvPlanContable.Rows(frmPresupuesto.dgvPlanContable.CurrentRow.Index).Cells("cre_ini").Value > 0 Then
            txtDeb.Enabled = False
        End If
        ' These previous values are taken before the movement rules are checked. The save
        ' computes its differences from them, and leaving the movement combo restores
        ' strMovimientoCuenta.
        dSalAnterior = frmPresupuesto.dgvPlanContable.Rows(frmPresupuesto.dgvPlanContable.CurrentRow.Index).Cells("apr_ini").Value
        dDebAnterior = frmPresupuesto.dgvPlanContable.Rows(frmPresupuesto.dgvPlanContable.CurrentRow.Index).Cells("Deb_ini").Value
        dCreAnterior = frmPresupuesto.dgvPlanContable.Rows(frmPresupuesto.dgvPlanContable.CurrentRow.Index).Cells("Cre_ini").Value
        sNatCueAnterior = frmPresupuesto.dgvPlanContable.Rows(frmPresupuesto.dgvPlanContable.CurrentRow.Index).Cells("Nat_Cue").Value
        strMovimientoCuenta = frmPresupuesto.dgvPlanContable.Rows(frmPresupuesto.dgvPlanContable.CurrentRow.Index).Cells("Rec_Mov").Value
        ' The same subaccount rule as the movement combo's leave handler is applied when the form
        ' is shown, and focus moves to the combo when the value is forced.
        Dim rsPresupuesto As DataTable = SqlS.f_dtDataTable("SELECT * FROM presupuesto WHERE cod_cue LIKE '" & Replace(txtCodCue.Text, "'", "''") & "%' AND anno_pre=" & g_intAñoActual & ";", g_strConexion)
        If rsPresupuesto.Rows.Count > 1 And cboMov.Text <> "N" Then
            MsgBox("No se puede asignar movimiento, posee subcuentas.", vbInformation, My.Application.Info.ProductName)
            Call f_intEncontrarCombo(cboMov, "N")
            cboMov.Focus()
        ElseIf rsPresupuesto.Rows.Count = 1 And cboMov.Text <> "S" And f_Val(txtSaldo.Text) > 0 Then
            MsgBox("No se puede cambiar movimiento, la cuenta es mayor de 0.", vbInformation, My.Application.Info.ProductName)
            Call f_intEncontrarCombo(cboMov, "S")
            cboMov.Focus()
        End If
    End Sub
End Class
