' Form logic for entering an opening-balance accounting movement: it saves the header, looks up
' the seller and the NIIF account, and builds the installment schedule in dgvCuotas. With
' rbtOpcion0 the installments are typed into the grid by hand; otherwise CalculaCuotaFija builds
' them from an installment count and a day interval. lblDiferencia holds the amount still to be
' scheduled and is split by CalculaCuotaFija. Each CellBeginEdit handler must run before its
' CellEndEdit, because it stores the edited column name in m_strCol or m_strColPago for the
' end-edit logic to check. After each rebuild of the grid, the third party, account code and
' account name are written again into columns 4 to 6.
Partial Public Class frmMovimientoContabilidadSaldoInicialRegistroniif
    Inherits System.Windows.Forms.Form

    Dim sRetenedor As String = "" '2022-10-03- retenedor
    Private Sub Actualizar_Encabezado()

        ' Runs inside the open transaction g_Tran on cn. Text values have single quotes doubled,
        ' and numbers go through Str, which always uses a period as the decimal separator and does
        ' not depend on the culture settings.
        SqlS.f_intSQL("UPDATE con_encabezado_movimiento_sal_ini SET des_enc='" & Replace(txtDes.Text, "'", "''") & "', deb_enc='" & Str(pg.f_Val(lblDeb.Text)) & "', cre_enc='" & Str(pg.f_Val(lblCre.Text)) & "', vlr_doc='" & Str(pg.f_Val(txtVlrDoc.Text)) & "', cod_ret='" & Replace(g_strCodRetencion, "'", "''") & "', otr_des='" & Str(dblOtrosDescuentos) & "', obs_enc='" & Replace(txtObs.Text, "'", "''") & "' WHERE id_enc=" & dIdEncabezado & ";", cn, g_Tran)


        '2022-06-22 se añade actualizacion de detalle
        SqlS.f_intSQL("UPDATE con_detalle_movimiento_sal_ini SET des_det ='" & Replace(txtDes.Text, "'", "''") & "' WHERE id_enc =" & dIdEncabezado, cn, g_Tran)

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Public Sub New()
        InitializeComponent()
        Grilla()
        ' Loads the months with cod_mes 1 to 12, ordered by code, so the list index equals the
        ' month minus one. For example, in March Month(Now) is 3 and index 2 is selected.
        SqlS.LlenarObjeto("meses", "UPPER(nom_mes)", "cod_mes", "cod_mes > 0 AND cod_mes < 13", "cod_mes", cboMes, g_strConexion, -1)
        cboMes.SelectedIndex = Month(Now) - 1

    End Sub
    Private Sub txtIdentificacion_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIdentificacion.Leave
        ' L0 is also reached when the code succeeds, so pg.f_blnError runs on every path except
        ' the early Exit Sub.
        On Error GoTo L0

        Dim Rs As DataTable
        Rs = SqlS.f_dtDataTable("SELECT nom_vendedor FROM vendedor WHERE ide_vendedor ='" & Replace(txtIdentificacion.Text, "'", "''") & "'", g_strConexion)
        ' When the seller is unknown, the user is told and focus goes back to the box, and
        ' txtVendedor keeps its previous text.
        If Rs.Rows.Count = 0 Then
            MsgBox("El vendedor no se encuentra registrado.", MsgBoxStyle.Information, g_strApp)
            txtIdentificacion.Focus()
            Exit Sub
        End If
        txtVendedor.Text = Rs.Rows(0).Item("nom_vendedor")


L0:
        Dim sMsg As String = ""
        pg.f_blnError(sMsg)
    End Sub

    Sub rbt_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtOpcion0.CheckedChanged, rbtOpcion1.CheckedChanged
        Dim I As Integer
        ' Both modes clear dgvCuotas1 and redraw the schedule through GrillaCuota; only the fixed
        ' mode opens the count and days boxes for input.
        If rbtOpcion0.Checked = True Then
            txtCuota.BackColor = SystemColors.Control
            txtDias.BackColor = SystemColors.Control
            dgvCuotas.Enabled = True
            txtCuota.Text = ""
            txtDias.Text = ""
            dgvCuotas1.RowCount = 0
            txtCuota.Enabled = False
            txtDias.Enabled = False
            GrillaCuota()
        Else
            txtCuota.BackColor = SystemColors.Info
            txtDias.BackColor = SystemColors.Window
            dgvCuotas.Enabled = False
            txtCuota.Enabled = True
            txtDias.Enabled = True
            dgvCuotas1.RowCount = 0
            txtCuota.Focus()
            GrillaCuota()
        End If

        ' Stamps the current third party, account code and account name on every installment row,
        ' whichever mode is chosen.
        For I = 0 To dgvCuotas.RowCount - 1
            dgvCuotas.Rows(I).Cells(4).Value = g_strCodigoTercero
            dgvCuotas.Rows(I).Cells(5).Value = txtCodC.Text
            dgvCuotas.Rows(I).Cells(6).Value = g_strNombreCuenta
        Next

        btnAceptar.Enabled = True
    End Sub
    Private Sub txtDias_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDias.Leave
        Dim I As Integer
        ' CalculaCuotaFija clears all rows, so the third party and account columns must be filled
        ' again afterwards.
        CalculaCuotaFija()

        For I = 0 To dgvCuotas.RowCount - 1
            dgvCuotas.Rows(I).Cells(4).Value = g_strCodigoTercero
            dgvCuotas.Rows(I).Cells(5).Value = txtCodC.Text
            dgvCuotas.Rows(I).Cells(6).Value = g_strNombreCuenta
        Next
    End Sub

    Private Sub CalculaCuotaFija()
        With dgvCuotas
            ' The grid is emptied first. If days is zero or empty, or the count is zero, it stays
            ' empty.
            .RowCount = 0
            Dim i = 0
            If Val(txtDias.Text) > 0 Then
                For i = 0 To Val(txtCuota.Text) - 1
                    .Rows.Add()
                    .Rows.Item(i).Cells(0).Value = i + 1
                    ' Each row's term is days times its position. For example, a count of 3, 30
                    ' days and a difference of 900 give terms 30, 60 and 90, each worth 300.00 and
                    ' due that many days after txtFecha.
                    .Rows.Item(i).Cells(1).Value = pg.f_Val(txtDias.Text) * (i + 1)
                    .Rows.Item(i).Cells(2).Value = Format(DateAdd(DateInterval.Day, pg.f_Val(.Rows.Item(i).Cells(1).Value), CDate(txtFecha.Text)), "dd - MMM - yyyy")
                    ' The split is not adjusted for rounding: 1000 over 3 gives 333.33 on each
                    ' row, which adds up to 999.99.
                    .Rows.Item(i).Cells(3).Value = Format(pg.f_Val(lblDiferencia.Text) / pg.f_Val(txtCuota.Text), "N2")
                Next
            End If
        End With
    End Sub

    Private Sub btnTercero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTercero.Click
        ' The Tag tells the selector which form opened it. When the user confirms, focus moves on
        ' to the debit amount.
        frmSelTercero.bSelEntContabilidad = True
        frmSelTercero.Tag = "frmMovimientoContabilidadSaldoInicialRegistroniif"
        If frmSelTercero.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtDeb.Focus()
        End If
    End Sub


    Private Sub dgvCuotas_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgvCuotas.CellBeginEdit
        m_strCol = dgvCuotas.Columns(e.ColumnIndex).Name
    End Sub

    Private Sub dgvCuotas_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCuotas.CellEndEdit
        On Error GoTo L0
        Dim i As Integer

        With dgvCuotas
            ' Adds up column 3 across all rows to get the total. The remaining difference is
            ' measured against the debit when the debit is positive, otherwise against the credit.
            ' For example, a debit of 1000 with installments of 300 and 200 leaves a difference of
            ' 500.00.
            If m_strCol = "valor_cuota" Then
                lblTotal.Text = 0
                For i = 0 To dgvCuotas.RowCount - 1
                    lblTotal.Text = Format(pg.f_Val(lblTotal.Text) + pg.f_Val(.Rows(i).Cells(3).Value), "N2")
                Next
                If pg.f_Val(txtDeb.Text) > 0 Then
                    lblDiferencia.Text = Format(pg.f_Val(txtDeb.Text) - pg.f_Val(lblTotal.Text), "N2")
                    If pg.f_Val(lblTotal.Text) = 0 Then
                        lblDiferencia.Text = Format(pg.f_Val(txtDeb.Text), "N2")
                    End If
                Else
                    lblDiferencia.Text = Format(pg.f_Val(txtCre.Text) - pg.f_Val(lblTotal.Text), "N2")
                    If pg.f_Val(lblTotal.Text) = 0 Then
                        lblDiferencia.Text = Format(pg.f_Val(txtCre.Text), "N2")
                    End If
                End If
            End If

            If m_strCol = "plazo" Then
                ' The due date is txtFecha plus the edited term in days. A blank term clears the
                ' date.
                If .Rows(.CurrentRow.Index).Cells("plazo").Value <> "" Then
                    .Rows(.CurrentRow.Index).Cells(2).Value = Format(DateAdd(DateInterval.Day, pg.f_Val(.Rows(.CurrentRow.Index).Cells(1).Value), CDate(txtFecha.Text)), "dd - MMM - yyyy")
                Else
                    .Rows(.CurrentRow.Index).Cells(2).Value = ""
                End If
            End If


            ' A negative difference only warns the user; the values already entered stay as they
            ' are.
            If pg.f_Val(lblDiferencia.Text) < 0 Then
                MsgBox("El valor de las cuotas supera el valor de la cuenta por cobrar, se debe corregir los valores.", MsgBoxStyle.Information, g_strApp)

                .Focus()
            End If
            ' Rewrites the edited amount with two decimals so the next total reads a consistent
            ' format.
            If m_strCol.ToUpper = "valor_cuota".ToUpper Then
                dgvCuotas.Item("valor_cuota", e.RowIndex).Value = Format(pg.f_Val(dgvCuotas.Item("valor_cuota", e.RowIndex).Value), "N2")
            End If

        End With

L0:
        Dim sMsg As String = ""
        pg.f_blnError(sMsg)
    End Sub

    Private Sub dgvPago_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgvPago.CellBeginEdit
        m_strColPago = dgvPago.Columns(e.ColumnIndex).Name
    End Sub

    Private Sub dgvPago_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPago.CellEndEdit
        ' Reformats an edited payment amount to two decimals, the same way as in the installment
        ' grid.
        If m_strColPago.ToUpper = "abono_pago".ToUpper Then
            dgvPago.Item("abono_pago", e.RowIndex).Value = Format(pg.f_Val(dgvPago.Item("abono_pago", e.RowIndex).Value), "N2")
        End If
    End Sub

    Private Sub cboMes_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMes.Leave
        ' The working date is rebuilt whenever the month or day field loses focus.
        ComponerFecha()
    End Sub
    Private Sub txtDia_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDia.Leave
        ComponerFecha()
    End Sub


    Private Sub dgv_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellContentClick

    End Sub

    Private Sub txtCodC_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodC.TextChanged
        ' The account name is cleared on every keystroke, so it shows a name only while the code
        ' matches a valid account.
        txtcuenta.Text = ""
        If txtCodC.Text <> "" Then
            BuscarCodigocuentaniif()
        End If
    End Sub

    Public Sub BuscarCodigocuentaniif()
        On Error GoTo L0
        Dim Rs As DataTable
        ' Only rows for the working year with tradicional equal to 'S ' are matched. When the code
        ' appears more than once, the search is narrowed to accounts with aux_ter = 'S'. If that
        ' finds nothing, the name stays empty.
        Rs = SqlS.f_dtDataTable("SELECT * FROM Contabilidad WHERE cod_cue_niif= '" & Replace(txtCodC.Text, "'", "''") & "' AND tradicional = 'S ' AND anno_con = " & g_intAñoTrabajo & "" & "", g_strConexion)

        If Rs.Rows.Count > 1 Then '2022-01-17 verifica si existe codigo repetido
            Rs = SqlS.f_dtDataTable("SELECT * FROM Contabilidad WHERE cod_cue_niif ='" & Replace(txtCodC.Text, "'", "''") & "' AND anno_con = " & g_intAñoTrabajo & "  AND tradicional = 'S ' AND aux_ter = 'S'", g_strConexion)
        End If

        If Rs.Rows.Count <> 0 Then
            ' An account that has neither Rec_Mov nor Aux_Ter set to 'S' is rejected: focus
            ' returns to the code and the name stays blank. Only the first matching row is used.
            If Rs.Rows(0)("Rec_Mov") = "N" And Rs.Rows(0)("Aux_Ter") = "N" Then
                txtCodC.Focus()
                Exit Sub
            Else
                txtcuenta.Text = Rs.Rows(0)("nom_cue_niif")
            End If
        Else
            txtcuenta.Text = ""
        End If
L0:
        Dim sMsg As String = ""
        pg.f_blnError(sMsg)
    End Sub
End Class
