' Links accounting accounts to the articles of the selected issue type (tipo de egreso) on this
' form, and validates them before they are assigned. Each account code box has a TextChanged
' handler that clears the matching name box and then calls a Buscar routine. That routine looks
' the code up in the Contabilidad table for g_intAñoProcesar and writes the account name back,
' plus the NIIF code and name when g_strNormaniif is "S". f_blnDatosCorrectosAsignar treats an
' empty name box as an unresolved code, so the lookups must run before validation. Enter in a code
' box moves focus through the fields in order: IVA, then costo, then descuentos, then btnAsignar.
Imports SysFunciones
Partial Public Class frmArticuloTipoEgresoContabilidad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when every check passes; each Exit Function returns the Boolean default
    ''' False. A failure shows a message and moves focus to the code box, even when the empty field
    ''' is the name box, because names are filled from the code lookup. IVA and cost accounts are
    ''' required only when the selected item's itemdata is "10" or "9". And and Or do not
    ''' short-circuit, so the combo's selected item is read even when the text box is filled, and a
    ''' selected tipo de egreso is needed.
    ''' </summary>
    Private Function f_blnDatosCorrectosAsignar() As Boolean
        If dgvArticulo.RowCount = 0 Then
            MsgBox("Debe seleccionar un tipo de egreso que tenga asignado artículos.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            cboTipoEgreso.Focus()
            Exit Function
        ElseIf txtCodigoDebito.Text = "" Then
            MsgBox("Debe ingresar la cuenta contable debito.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            txtCodigoDebito.Focus()
            Exit Function
        ElseIf txtCuentaDebito.Text = "" Then
            MsgBox("Debe ingresar la cuenta contable debito.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            txtCodigoDebito.Focus()
            Exit Function
        ElseIf txtCodigoCredito.Text = "" Then
            MsgBox("Debe ingresar la cuenta contable crédito.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            txtCodigoCredito.Focus()
            Exit Function
        ElseIf txtCuentaCredito.Text = "" Then
            MsgBox("Debe ingresar la cuenta contable credito.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            txtCodigoCredito.Focus()
            Exit Function
        ElseIf txtCodigoIVA.Text = "" And (cboTipoEgreso.Items(cboTipoEgreso.SelectedIndex).itemdata = "10" Or cboTipoEgreso.Items(cboTipoEgreso.SelectedIndex).itemdata = "9") Then
            MsgBox("Debe ingresar la cuenta contable IVA.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            txtCodigoIVA.Focus()
            Exit Function
        ElseIf txtCuentaIVA.Text = "" And (cboTipoEgreso.Items(cboTipoEgreso.SelectedIndex).itemdata = "10" Or cboTipoEgreso.Items(cboTipoEgreso.SelectedIndex).itemdata = "9") Then
            MsgBox("Debe ingresar la cuenta contable IVA.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            txtCodigoIVA.Focus()
            Exit Function
        ElseIf txtcodigocosto.Text = "" And (cboTipoEgreso.Items(cboTipoEgreso.SelectedIndex).itemdata = "10" Or cboTipoEgreso.Items(cboTipoEgreso.SelectedIndex).itemdata = "9") Then
            MsgBox("Debe ingresar la cuenta costo.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            txtcodigocosto.Focus()
            Exit Function
        ElseIf txtcuentacosto.Text = "" And (cboTipoEgreso.Items(cboTipoEgreso.SelectedIndex).itemdata = "10" Or cboTipoEgreso.Items(cboTipoEgreso.SelectedIndex).itemdata = "9") Then
            MsgBox("Debe ingresar la cuenta costo.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            txtcodigocosto.Focus()
            Exit Function
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Changing the issue type clears the debit and credit accounts (traditional and NIIF) and
    ''' unbinds the grid. dgvArticulo.RowCount then stays 0 until the articles are loaded again, so
    ''' validation fails until then. On Error Resume Next lets the remaining lines run if one of
    ''' these assignments fails.
    ''' </summary>
    Private Sub cboTipoEgreso_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboTipoEgreso.SelectedIndexChanged
        On Error Resume Next
        txtCodigoDebito.Text = String.Empty
        txtCuentaDebito.Text = String.Empty
        txtCodigoCredito.Text = String.Empty
        txtCuentaCredito.Text = String.Empty
        txtCodigoDebitoniif.Text = String.Empty
        txtCuentaDebitoniif.Text = String.Empty
        txtCodigoCreditoniif.Text = String.Empty
        txtCuentaCreditoniif.Text = String.Empty
        dgvArticulo.DataSource = Nothing
    End Sub
    Private Sub cboSubgrupo_KeyUp(sender As Object, e As KeyEventArgs) Handles cboSubgrupo.KeyUp
        ' Enter with an item chosen acts like Tab; with SelectedIndex -1 the key does nothing, so
        ' focus stays until a valid subgroup is picked.
        If e.KeyCode = Keys.Enter And cboSubgrupo.SelectedIndex <> -1 Then SendKeys.Send("{tab}")
    End Sub
    Private Sub cboSubgrupo_Leave(sender As Object, e As EventArgs) Handles cboSubgrupo.Leave
        ' On leaving with any text, focus jumps straight to txtCodigo rather than following the
        ' tab order.
        If cboSubgrupo.Text <> "" Then
            txtCodigo.Focus()
        End If
    End Sub
    Private Sub txtCodigoIVA_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigoIVA.KeyPress
        ' Chr(13) is Enter. An empty name means the typed code did not resolve, so focus goes to
        ' the picker button instead of moving on to the cost code.
        If e.KeyChar = Chr(13) Then
            If txtCuentaIVA.Text = "" Then
                btnSeleccionarCodigoIVA.Focus()
            Else
                txtcodigocosto.Focus()
            End If
        End If
    End Sub
    Private Sub txtCodigoIVA_MouseEnter(sender As Object, e As EventArgs) Handles txtCodigoIVA.MouseEnter
    End Sub
    Private Sub txtCodigoIVA_TextChanged(sender As Object, e As EventArgs) Handles txtCodigoIVA.TextChanged
        ' Clearing the name first means a code that is not found, or that fails the
        ' Rec_Mov/Aux_Ter check, leaves the name empty and is then rejected by validation.
        txtCuentaIVA.Text = ""
        If txtCodigoIVA.Text <> "" Then BuscarCodigoIVA()
    End Sub
    Private Sub txtCodigoICA_TextChanged(sender As Object, e As EventArgs) Handles txtCodigoICA.TextChanged
        ' Same pattern as the IVA box, using the ICA fields and BuscarCodigoICA.
        txtCuentaICA.Text = ""
        If txtCodigoICA.Text <> "" Then BuscarCodigoICA()
    End Sub
    ''' <summary>
    ''' Looks the typed code up among traditional accounts of the processing year. Replace doubles
    ''' apostrophes so a quote in the code cannot end the SQL literal. Both the normal and the error
    ''' path reach L0, so pg.f_blnError is called in either case.
    ''' </summary>
    Sub BuscarCodigoIVA()
        On Error GoTo L0
        Dim dtbCodigo As DataTable
        dtbCodigo = SqlS.f_dtDataTable("SELECT * FROM Contabilidad WHERE cod_cue ='" & Replace(txtCodigoIVA.Text, "'", "''") & "' AND tradicional = 'S' and anno_con = " & g_intAñoProcesar & "", g_strConexion)
        ' When more than one row matches, the query runs again restricted to aux_ter='S'. For
        ' example, two rows for one code, one with aux_ter 'S', end as that single row. If none
        ' has 'S', the count drops to 0 and the name is cleared below.
        If dtbCodigo.Rows.Count > 1 Then
            dtbCodigo = SqlS.f_dtDataTable("SELECT * FROM Contabilidad WHERE cod_cue = '" & Replace(txtCodigoIVA.Text, "'", "''") & "' AND anno_con = " & g_intAñoProcesar & " AND tradicional = 'S' and aux_ter='S'", g_strConexion)
        End If
        If dtbCodigo.Rows.Count <> 0 Then
            ' An account with both Rec_Mov and Aux_Ter set to "N" is refused. Focus returns to the
            ' code box and the name stays empty, because TextChanged already cleared it.
            If dtbCodigo.Rows(0)("Rec_Mov") = "N" And dtbCodigo.Rows(0)("Aux_Ter") = "N" Then
                txtCodigoIVA.Focus()
                Exit Sub
            End If
            ' Only in NIIF mode is the row's NIIF code and name copied into the NIIF boxes, so
            ' they mirror the traditional account.
            If g_strNormaniif = "S" Then
                If dtbCodigo.Rows(0)("tradicional") = "S" Then
                    txtCodigoIVAniif.Text = dtbCodigo.Rows(0)("cod_cue_niif")
                    txtCuentaIVAniif.Text = dtbCodigo.Rows(0)("nom_cue_niif")
                End If
            End If
            txtCuentaIVA.Text = dtbCodigo.Rows(0)("nom_cue")
        Else
            txtCuentaIVA.Text = ""
        End If
L0:
        If pg.f_blnError("") Then Exit Sub
    End Sub
    ''' <summary>
    ''' Same two-step lookup as BuscarCodigoIVA for the ICA code. Its NIIF branch is empty, so only
    ''' txtCuentaICA is filled.
    ''' </summary>
    Sub BuscarCodigoICA()
        On Error GoTo L0
        Dim dtbCodigo As DataTable
        dtbCodigo = SqlS.f_dtDataTable("SELECT * FROM Contabilidad WHERE cod_cue ='" & Replace(txtCodigoICA.Text, "'", "''") & "' AND tradicional = 'S' and anno_con = " & g_intAñoProcesar & "", g_strConexion)
        If dtbCodigo.Rows.Count > 1 Then
            dtbCodigo = SqlS.f_dtDataTable("SELECT * FROM Contabilidad WHERE cod_cue = '" & Replace(txtCodigoICA.Text, "'", "''") & "' AND anno_con = " & g_intAñoProcesar & " AND tradicional = 'S' and aux_ter='S'", g_strConexion)
        End If
        If dtbCodigo.Rows.Count <> 0 Then
            If dtbCodigo.Rows(0)("Rec_Mov") = "N" And dtbCodigo.Rows(0)("Aux_Ter") = "N" Then
                txtCodigoICA.Focus()
                Exit Sub
            End If
            If g_strNormaniif = "S" Then
                If dtbCodigo.Rows(0)("tradicional") = "S" Then
                End If
            End If
            txtCuentaICA.Text = dtbCodigo.Rows(0)("nom_cue")
        Else
            txtCuentaICA.Text = ""
        End If
L0:
        If pg.f_blnError("") Then Exit Sub
    End Sub


    ''' <summary>
    ''' Matches on cod_cue_niif, but still among rows with tradicional = 'S', and takes the name
    ''' from the nom_cue column of the matched row. The narrowing to aux_ter='S' and the
    ''' Rec_Mov/Aux_Ter refusal work as in the traditional lookup.
    ''' </summary>
    Sub BuscarCodigoIVAniif()
        On Error GoTo L0
        Dim dtbCodigo As DataTable
        dtbCodigo = SqlS.f_dtDataTable("SELECT * FROM Contabilidad WHERE cod_cue_niif ='" & Replace(txtCodigoIVAniif.Text, "'", "''") & "' AND tradicional = 'S' and anno_con = " & g_intAñoProcesar & "", g_strConexion)
        If dtbCodigo.Rows.Count > 1 Then
            dtbCodigo = SqlS.f_dtDataTable("SELECT * FROM Contabilidad WHERE cod_cue_niif = '" & Replace(txtCodigoIVAniif.Text, "'", "''") & "' AND anno_con = " & g_intAñoProcesar & " AND tradicional = 'S' and aux_ter='S'", g_strConexion)
        End If
        If dtbCodigo.Rows.Count <> 0 Then
            If dtbCodigo.Rows(0)("Rec_Mov") = "N" And dtbCodigo.Rows(0)("Aux_Ter") = "N" Then
                txtCodigoIVAniif.Focus()
                Exit Sub
            End If
            txtCuentaIVAniif.Text = dtbCodigo.Rows(0)("nom_cue")
        Else
            txtCuentaIVAniif.Text = ""
        End If
L0:
        If pg.f_blnError("") Then Exit Sub
    End Sub
    ''' <summary>
    ''' Cost-account lookup reached from txtcodigocosto_TextChanged. When nothing matches, it clears
    ''' both the traditional name and the NIIF name, so the two do not diverge.
    ''' </summary>
    Sub BuscarCodigocosto()
        On Error GoTo L0
        Dim dtbCodigo As DataTable
        dtbCodigo = SqlS.f_dtDataTable("SELECT * FROM Contabilidad WHERE cod_cue ='" & Replace(txtcodigocosto.Text, "'", "''") & "' AND tradicional = 'S' and anno_con = " & g_intAñoProcesar & "", g_strConexion)
        If dtbCodigo.Rows.Count > 1 Then
            dtbCodigo = SqlS.f_dtDataTable("SELECT * FROM Contabilidad WHERE cod_cue = '" & Replace(txtcodigocosto.Text, "'", "''") & "' AND anno_con = " & g_intAñoProcesar & " AND tradicional = 'S' and aux_ter='S'", g_strConexion)
        End If
        If dtbCodigo.Rows.Count <> 0 Then
            If dtbCodigo.Rows(0)("Rec_Mov") = "N" And dtbCodigo.Rows(0)("Aux_Ter") = "N" Then
                txtcodigocosto.Focus()
                Exit Sub
            End If
            If g_strNormaniif = "S" Then
                If dtbCodigo.Rows(0)("tradicional") = "S" Then
                    txtcodigocostoniif.Text = dtbCodigo.Rows(0)("cod_cue_niif")
                    txtcuentacostoniif.Text = dtbCodigo.Rows(0)("nom_cue_niif")
                End If
            End If
            txtcuentacosto.Text = dtbCodigo.Rows(0)("nom_cue")
        Else
            txtcuentacosto.Text = ""
            txtcuentacostoniif.Text = ""
        End If
L0:
        If pg.f_blnError("") Then Exit Sub
    End Sub
    ''' <summary>
    ''' NIIF-side lookup for the cost account, filling txtcuentacostoniif from nom_cue of the row
    ''' matched by cod_cue_niif.
    ''' </summary>
    Sub BuscarCodigocostoniif()
        On Error GoTo L0
        Dim dtbCodigo As DataTable
        dtbCodigo = SqlS.f_dtDataTable("SELECT * FROM Contabilidad WHERE cod_cue_niif ='" & Replace(txtcodigocostoniif.Text, "'", "''") & "' AND tradicional = 'S' and anno_con = " & g_intAñoProcesar & "", g_strConexion)
        If dtbCodigo.Rows.Count > 1 Then
            dtbCodigo = SqlS.f_dtDataTable("SELECT * FROM Contabilidad WHERE cod_cue_niif = '" & Replace(txtcodigocostoniif.Text, "'", "''") & "' AND anno_con = " & g_intAñoProcesar & " AND tradicional = 'S' and aux_ter='S'", g_strConexion)
        End If
        If dtbCodigo.Rows.Count <> 0 Then
            If dtbCodigo.Rows(0)("Rec_Mov") = "N" And dtbCodigo.Rows(0)("Aux_Ter") = "N" Then
                txtcodigocostoniif.Focus()
                Exit Sub
            End If
            txtcuentacostoniif.Text = dtbCodigo.Rows(0)("nom_cue")
        Else
            txtcuentacostoniif.Text = ""
        End If
L0:
        If pg.f_blnError("") Then Exit Sub
    End Sub
    ''' <summary>
    ''' Discount-account lookup with the same steps as the cost lookup. With NIIF enabled it fills
    ''' the discount NIIF boxes, and when nothing matches it clears both name boxes.
    ''' </summary>
    Sub BuscarCodigodescuentos()
        On Error GoTo L0
        Dim dtbCodigo As DataTable
        dtbCodigo = SqlS.f_dtDataTable("SELECT * FROM Contabilidad WHERE cod_cue ='" & Replace(txtcodigodescuentos.Text, "'", "''") & "' AND tradicional = 'S' and anno_con = " & g_intAñoProcesar & "", g_strConexion)
        If dtbCodigo.Rows.Count > 1 Then
            dtbCodigo = SqlS.f_dtDataTable("SELECT * FROM Contabilidad WHERE cod_cue = '" & Replace(txtcodigodescuentos.Text, "'", "''") & "' AND anno_con = " & g_intAñoProcesar & " AND tradicional = 'S' and aux_ter='S'", g_strConexion)
        End If
        If dtbCodigo.Rows.Count <> 0 Then
            If dtbCodigo.Rows(0)("Rec_Mov") = "N" And dtbCodigo.Rows(0)("Aux_Ter") = "N" Then
                txtcodigodescuentos.Focus()
                Exit Sub
            End If
            If g_strNormaniif = "S" Then
                If dtbCodigo.Rows(0)("tradicional") = "S" Then
                    txtcodigodescuentosniif.Text = dtbCodigo.Rows(0)("cod_cue_niif")
                    txtcuentadescuentosniif.Text = dtbCodigo.Rows(0)("nom_cue_niif")
                End If
            End If
            txtcuentadescuentos.Text = dtbCodigo.Rows(0)("nom_cue")
        Else
            txtcuentadescuentos.Text = ""
            txtcuentadescuentosniif.Text = ""
        End If
L0:
        If pg.f_blnError("") Then Exit Sub
    End Sub
    ''' <summary>
    ''' NIIF-side lookup for the discount account, mirroring BuscarCodigocostoniif with the discount
    ''' boxes.
    ''' </summary>
    Sub BuscarCodigodescuentosniif()
        On Error GoTo L0
        Dim dtbCodigo As DataTable
        dtbCodigo = SqlS.f_dtDataTable("SELECT * FROM Contabilidad WHERE cod_cue_niif ='" & Replace(txtcodigodescuentosniif.Text, "'", "''") & "' AND tradicional = 'S' and anno_con = " & g_intAñoProcesar & "", g_strConexion)
        If dtbCodigo.Rows.Count > 1 Then
            dtbCodigo = SqlS.f_dtDataTable("SELECT * FROM Contabilidad WHERE cod_cue_niif = '" & Replace(txtcodigodescuentosniif.Text, "'", "''") & "' AND anno_con = " & g_intAñoProcesar & " AND tradicional = 'S' and aux_ter='S'", g_strConexion)
        End If
        If dtbCodigo.Rows.Count <> 0 Then
            If dtbCodigo.Rows(0)("Rec_Mov") = "N" And dtbCodigo.Rows(0)("Aux_Ter") = "N" Then
                txtcodigodescuentosniif.Focus()
                Exit Sub
            End If
            txtcuentadescuentosniif.Text = dtbCodigo.Rows(0)("nom_cue")
        Else
            txtcuentadescuentosniif.Text = ""
        End If
L0:
        If pg.f_blnError("") Then Exit Sub
    End Sub
    Private Sub btnSeleccionarCodigoIVA_Click(sender As Object, e As EventArgs) Handles btnSeleccionarCodigoIVA.Click
        ' Sets the shared default instance of the account picker, then opens it modally, so this
        ' handler waits until the dialog closes. It passes a label for the IVA link, a nature
        ' filter and the current code.
        With frmPlanContableSeleccionar
            .g_strEnviar = "Codigo egreso enlace iva"
            ' The string holds an inner quote pair and a second nat_cue comparison. Placed inside
            ' a quoted nat_cue filter, it admits natures C and D.
            .g_strNaturalezaCuenta = "C' Or nat_cue='D"
            .m_strCodigo = txtCodigoIVA.Text
            .ShowDialog()
        End With
    End Sub
    Private Sub btnSeleccionarCodigoUtilidad_Click(sender As Object, e As EventArgs)
    End Sub
    Private Sub btnSeleccionarCodigoDescuento_Click(sender As Object, e As EventArgs)
    End Sub
    Private Sub cbogrupo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbogrupo.SelectedIndexChanged
        If cbogrupo.Text <> "" Then
            ' Fills cboSubgrupo with the subgroups of the chosen group. Entries show as "code ->
            ' name", the subgroup code is the value, the filter uses the group's itemdata and
            ' nom_subgrupo is the last column argument.
            SqlS.LlenarObjeto("alm_subgrupo INNER JOIN alm_grupo ON alm_subgrupo.cod_grupo = alm_grupo.cod_Grupo", _
                              "cod_subgrupo + ' -> ' +  nom_subgrupo", _
                              "cod_subgrupo", _
                              "alm_grupo.cod_grupo ='" & cbogrupo.Items(cbogrupo.SelectedIndex).itemdata & "'", _
                              "nom_subgrupo", _
                              cboSubgrupo, g_strConexion, -1)
        End If
    End Sub
    Private Sub cboSubgrupo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSubgrupo.SelectedIndexChanged

    End Sub
    Private Sub btnSeleccionarCodigocosto_Click(sender As Object, e As EventArgs) Handles btnSeleccionarCodigocosto.Click
        With frmPlanContableSeleccionar
            .g_strEnviar = "Codigo egreso enlace costo"
            ' Both alternatives in this filter string name D, so in effect it admits D-nature
            ' accounts only.
            .g_strNaturalezaCuenta = "D' Or nat_cue='D"
            .m_strCodigo = txtcodigocosto.Text
            .ShowDialog()
        End With
    End Sub
    Private Sub btnSeleccionarCodigodescuentos_Click(sender As Object, e As EventArgs) Handles btnSeleccionarCodigodescuentos.Click
        With frmPlanContableSeleccionar
            .g_strEnviar = "Codigo egreso enlace descuento"
            ' Same nature string as the cost picker, with the discount label and the current
            ' discount code.
            .g_strNaturalezaCuenta = "D' Or nat_cue='D"
            .m_strCodigo = txtcodigodescuentos.Text
            .ShowDialog()
        End With
    End Sub
    Private Sub txtcodigocosto_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtcodigocosto.KeyPress
        If e.KeyChar = Chr(13) Then
            ' An unresolved cost code sends focus to its picker button; a resolved one moves on to
            ' the discount code.
            If txtcuentacosto.Text = "" Then
                btnSeleccionarCodigocosto.Focus()
            Else
                txtcodigodescuentos.Focus()
            End If
        End If
    End Sub
    Private Sub txtcodigocosto_TextChanged(sender As Object, e As EventArgs) Handles txtcodigocosto.TextChanged
        txtcuentacosto.Text = ""
        If txtcodigocosto.Text <> "" Then BuscarCodigocosto()
    End Sub
    Private Sub txtcodigodescuentos_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtcodigodescuentos.KeyPress
        If e.KeyChar = Chr(13) Then
            ' The discount code is the last field in the Enter chain, so a resolved code sends
            ' focus to btnAsignar.
            If txtcuentadescuentos.Text = "" Then
                btnSeleccionarCodigodescuentos.Focus()
            Else
                btnAsignar.Focus()
            End If
        End If
    End Sub
    Private Sub txtcodigodescuentos_TextChanged(sender As Object, e As EventArgs) Handles txtcodigodescuentos.TextChanged
        ' Clears the discount name before the lookup, so a stale name cannot survive an unknown or
        ' refused code.
        txtcuentadescuentos.Text = ""
        If txtcodigodescuentos.Text <> "" Then BuscarCodigodescuentos()
    End Sub
End Class
