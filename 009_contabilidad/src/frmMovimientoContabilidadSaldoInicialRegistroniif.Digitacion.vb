' Captures opening-balance accounting entries. On load it proposes the next voucher number. As the
' user leaves the account, third-party, debit and credit fields, it looks up the matching database
' rows. When the account code starts with the receivable or payable prefix stored in
' con_cuenta_tratamiento_especial, it opens either an installment panel (pnlCuotas) or a payment
' panel (pnlPago) filled with pending installments. The handlers share g_strCodigoTercero,
' g_strNombreTercero, g_strNombreCuenta, strTipoTercero, blnCxC and blnCxP, so txtNit_Leave must
' run before the debit or credit handlers: the third-party code and name it stores feed their
' queries and labels.
Partial Public Class frmMovimientoContabilidadSaldoInicialRegistroniif
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the title from strCadena with only the first character in upper case, so "MOVIMIENTO"
    ''' becomes "Movimiento". A voucher number is proposed only when a new record is being entered
    ''' (g_blnEditando is False). Any runtime error jumps to ErrPrincipal.
    ''' </summary>
    Private Sub frmMovimientoContabilidadSaldoInicialRegistroniif_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrPrincipal
        Me.Text = UCase(Mid(strCadena, 1, 1)) & LCase(Mid(strCadena, 2))
        Dim dtNumero As DataTable
        If Not g_blnEditando Then
            dtNumero = f_dtDataTable("SELECT * FROM CON_TIPO_MOVIMIENTO WHERE cod_tmc='" & Me.Tag & "';", g_strConexion)
            If dtNumero.Rows.Count > 0 Then
                ' The next number is the stored Con_Tmc plus one, left-padded with zeros to eight
                ' characters; for example 41 gives "00000042". If no movement type matches the
                ' form's Tag, txtNro is left as it was.
                Me.txtNro.Text = (dtNumero.Rows(0)("Con_Tmc") + 1).ToString.PadLeft(8, "0")
            End If
        End If
        Exit Sub
ErrPrincipal:
        pg.f_blnError("")
    End Sub

    ''' <summary>
    ''' Clears dgv and hides the helper columns of both grids. Hidden columns still hold the values
    ''' written to them by index elsewhere.
    ''' </summary>
    Private Sub Grilla()
        With dgv
            .RowCount = 0
            .Columns("base").Visible = False
            .Columns("item").Visible = False
            .Columns("codigo_tercero").Visible = False
        End With
        With dgvCuotas
            .Columns("tercero_cuotas").Visible = False
            .Columns("codigo_cuotas").Visible = False
            .Columns("cuenta_cuotas").Visible = False
        End With
    End Sub

    ''' <summary>
    ''' An empty code is ignored. An account code can have several rows for the current year; in
    ''' that case only the rows with aux_ter='S' are kept, and if none of those exist the code is
    ''' reported as incorrect.
    ''' </summary>
    Private Sub txtCodC_Leave(sender As Object, e As System.EventArgs) Handles txtCodC.Leave
        On Error GoTo ErrPrincipal
        If txtCodC.Text = "" Then Exit Sub
        Dim dtCuenta As DataTable = f_dtDataTable("SELECT * FROM Contabilidad WHERE cod_cue_niif='" & Replace(Me.txtCodC.Text, "'", "''") & "' AND anno_con=" & g_intAñoActual & ";", g_strConexion)
        If dtCuenta.Rows.Count > 1 Then
            dtCuenta = f_dtDataTable("SELECT * FROM Contabilidad WHERE cod_cue_niif='" & Replace(Me.txtCodC.Text, "'", "''") & "' AND anno_con=" & g_intAñoActual & " AND aux_ter='S';", g_strConexion)
        End If
        If dtCuenta.Rows.Count = 0 Then
            ' Focus returns to the code box so the user must correct it before moving on.
            MsgBox("Código incorrecto.", MsgBoxStyle.Information, g_strApp) : txtCodC.Focus() : Exit Sub
        ElseIf dtCuenta.Rows(0)("Rec_Mov") = "N" And dtCuenta.Rows(0)("Aux_Ter") = "N" Then
            ' An account with both Rec_Mov and Aux_Ter set to "N" is not accepted directly; the
            ' account selector opens instead.
            btnArt_Click(btnArt, New System.EventArgs)
            Exit Sub
        End If
        ' The account name stored here is later shown in the panel labels and written into the
        ' grid rows by the debit and credit handlers.
        g_strNombreCuenta = dtCuenta.Rows(0)("Nom_Cue_niif")
        Dim dtCuentas As DataTable = f_dtDataTable("SELECT * FROM con_cuenta_tratamiento_especial ", g_strConexion)
        If dtCuentas.Rows.Count > 0 Then
            Dim longitud As Integer = Len(dtCuentas.Rows(0).Item("cuenta_cobrar"))
            ' The payable prefix is checked after the receivable one, so "P" wins when both match.
            ' When neither matches, strTipoTercero keeps whatever value it already had.
            If Mid(Me.txtCodC.Text, 1, longitud) = dtCuentas.Rows(0).Item("cuenta_cobrar") Then
                strTipoTercero = "C"
            End If
            longitud = Len(dtCuentas.Rows(0).Item("cuenta_pagar"))
            If Mid(Me.txtCodC.Text, 1, longitud) = dtCuentas.Rows(0).Item("cuenta_pagar") Then
                strTipoTercero = "P"
            End If
        End If
        Exit Sub
ErrPrincipal:
        pg.f_blnError("")
    End Sub

    ''' <summary>
    ''' Tells the selector which form called it through its Tag, forces rbtsi checked and disables
    ''' rbtno. When the dialog returns OK, focus moves to txtNit so the third party is entered next.
    ''' </summary>
    Private Sub btnArt_Click(sender As Object, e As System.EventArgs) Handles btnArt.Click
        frmSelCueContabilidad.Tag = "frmMovimientoContabilidadSaldoInicialRegistroniif"
        With frmSelCueContabilidad
            .rbtsi.Checked = True
            .rbtno.Enabled = False
        End With
        If frmSelCueContabilidad.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtNit.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Friend, so it can be called from outside this form. An empty NIT is ignored before the error
    ''' handler is set. When the NIT is not found, focus stays on the box and the globals are left
    ''' unchanged.
    ''' </summary>
    Friend Sub txtNit_Leave(sender As Object, e As System.EventArgs) Handles txtNit.Leave
        If txtNit.Text = "" Then Exit Sub
        On Error GoTo ErrPrincipal
        Dim dtTercero As DataTable = f_dtDataTable("SELECT cod_ter, nit_ter, nom_ter, cla_ter FROM Tercero WHERE nit_ter='" & Replace(txtNit.Text, "'", "''") & "'", g_strConexion)
        If dtTercero.Rows.Count = 0 Then
            txtNit.Focus()
        Else
            g_strCodigoTercero = dtTercero.Rows(0)("cod_ter")
            g_strNombreTercero = dtTercero.Rows(0)("Nom_Ter")
            ' A null Cla_Ter is stored as "N".
            sRetenedor = IIf(IsDBNull(dtTercero.Rows(0).Item("Cla_Ter")), "N", dtTercero.Rows(0).Item("Cla_Ter"))
        End If
        dtCerrar(dtTercero)
        Exit Sub
ErrPrincipal:
        pg.f_blnError("")
    End Sub

    ''' <summary>
    ''' Blank input becomes "0.00" and the value is reformatted as N2. An entry may carry a debit or
    ''' a credit, not both, so a debit typed while a credit is already present is reset to zero. The
    ''' receivable and payable prefix checks run independently, so an account matching both opens
    ''' both panels.
    ''' </summary>
    Private Sub txtDeb_Leave(sender As Object, e As System.EventArgs) Handles txtDeb.Leave
        If txtDeb.Text = "" Then txtDeb.Text = "0.00"
        txtDeb.Text = Format(f_Val(txtDeb.Text), "N2")
        On Error GoTo ErrPrincipal
        If f_Val(txtDeb.Text) > 0 And f_Val(txtCre.Text) > 0 Then
            MsgBox("Ya se asignó valor crédigo.", MsgBoxStyle.Information, g_strApp)
            txtDeb.Text = "0.00"
            Exit Sub
        ElseIf f_Val(txtDeb.Text) = 0 Then
            Exit Sub
        End If
        Dim dt As DataTable = f_dtDataTable("SELECT cuenta_cobrar FROM con_cuenta_tratamiento_especial ", g_strConexion)
        Dim longitud As Integer
        If dt.Rows.Count > 0 Then
            longitud = Len(dt.Rows(0).Item("cuenta_cobrar"))
            If longitud > 0 Then
                ' A debit on a receivable account opens the installment panel with 49 numbered
                ' rows. It sets blnCxC and shows the client, amount, account code and account
                ' name.
                If Mid(Me.txtCodC.Text, 1, longitud) = dt.Rows(0).Item("cuenta_cobrar") And Not f_Val(txtDeb.Text) = 0 Then
                    pnlCuotas.Visible = True : pnlCuotas.Top = 0
                    ' Centers the panel horizontally; for example, a form 1000 wide and a panel
                    ' 600 wide give Left = 200.
                    pnlCuotas.Left = Me.Width / 2 - pnlCuotas.Width / 2
                    Call GrillaCuota()
                    blnCxC = True
                    lblCliente.Text = "Cliente: " & g_strNombreTercero
                    lblDiferencia.Text = Format(f_Val(txtDeb.Text), "N2")
                    lblCodigo.Text = Me.txtCodC.Text
                    lblCuenta.Text = g_strNombreCuenta
                    ' f, dgv and fC stay disabled while the panel is open, so the main entry
                    ' cannot change underneath it.
                    Me.f.Enabled = False : Me.dgv.Enabled = False : Me.fC.Enabled = False
                    txtIdentificacion.Focus()
                End If
            End If
        End If
        dt = f_dtDataTable("SELECT cuenta_pagar FROM con_cuenta_tratamiento_especial ", g_strConexion)
        If dt.Rows.Count > 0 Then
            longitud = Len(dt.Rows(0).Item("cuenta_pagar"))
            If longitud > 0 Then
                ' A debit on a payable account opens the payment panel with the third party's
                ' pending payables.
                If Mid(Me.txtCodC.Text, 1, longitud) = dt.Rows(0).Item("cuenta_pagar") And Not f_Val(txtDeb.Text) = 0 Then
                    pnlPago.Visible = True : pnlPago.Top = 0
                    pnlPago.Left = Me.Width / 2 - pnlPago.Width / 2
                    Call GrillaPago()
                    Call BuscarCuentaPorPagar()
                    blnCxP = True
                    Me.f.Enabled = False : Me.fC.Enabled = False : Me.dgv.Enabled = False
                    ' Cells 7, 8 and 9 of each loaded row receive the NIT, account code and
                    ' account name. The credit path writes the third-party code into cell 7
                    ' instead of the NIT.
                    For x As Integer = 0 To dgvPago.RowCount - 1
                        dgvPago.Rows(x).Cells(7).Value = Me.txtNit.Text
                        dgvPago.Rows(x).Cells(8).Value = Me.txtCodC.Text
                        dgvPago.Rows(x).Cells(9).Value = g_strNombreCuenta
                    Next
                    lblCliente.Text = "Acreedor: " & g_strNombreTercero
                    lblComprobante.Text = Me.Tag & " --> " & txtNro.Text
                    lblAsentado.Text = Format(f_Val(txtDeb.Text), "N2")
                End If
            End If
        End If
        Exit Sub
ErrPrincipal:
        pg.f_blnError("")
    End Sub
    ''' <summary>
    ''' Loads the third party's payable installments in header and installment order. Rows already
    ''' settled are skipped, and each remaining balance goes into both valor_actual and nuevo_saldo;
    ''' a quota of 500 with 200 paid shows 300. The message appears only when the query returns no
    ''' rows. If every row is settled, the panel stays open with an empty grid.
    ''' </summary>
    Private Sub BuscarCuentaPorPagar()
        Dim dtCuenta As DataTable = f_dtDataTable("SELECT * FROM view_con_acreedor_encabezado_detalle WHERE cod_ter ='" & Replace(g_strCodigoTercero, "'", "''") & "' ORDER BY num_encabezado, num_cuota", g_strConexion)
        If Not dtCuenta.Rows.Count = 0 Then
            With Me.dgvPago
                For A As Integer = 0 To dtCuenta.Rows.Count - 1
                    If Not dtCuenta.Rows(A)("vlr_cuota") - dtCuenta.Rows(A)("vlr_abono") = 0 Then
                        .Rows.Add()
                        With .Rows(.RowCount - 1)
                            .Cells("descuento").Value = dtCuenta.Rows(A)("cod_tmc")
                            .Cells("numero").Value = dtCuenta.Rows(A)("num_encabezado")
                            .Cells("cuota_pago").Value = dtCuenta.Rows(A)("num_cuota")
                            .Cells("valor_actual").Value = dtCuenta.Rows(A)("vlr_cuota") - dtCuenta.Rows(A)("vlr_abono")
                            .Cells("nuevo_saldo").Value = dtCuenta.Rows(A)("vlr_cuota") - dtCuenta.Rows(A)("vlr_abono")
                            .Cells("ide_cxc").Value = dtCuenta.Rows(A)("ide_encabezado")
                        End With
                    End If
                Next
            End With
        Else
            MsgBox("El tercero no tiene Cuentas por Pagar pendientes.", MsgBoxStyle.Information, g_strApp)
        End If
    End Sub

    ''' <summary>
    ''' Resets dgvCuotas to exactly 49 rows, numbering column 0 from 1 to 49.
    ''' </summary>
    Private Sub GrillaCuota()
        Dim x As Int16
        With dgvCuotas
            .RowCount = 0 : .RowCount = 49
            For x = 0 To .RowCount - 1
                .Rows(x).Cells(0).Value = x + 1
            Next
        End With
    End Sub

    ''' <summary>
    ''' Empties dgvPago, so it must run before the search routines fill it.
    ''' </summary>
    Private Sub GrillaPago()
        With dgvPago
            .RowCount = 0
            .Columns("ide_cxc").Visible = False
            .Columns("codigo_tercero_pago").Visible = False
            .Columns("cuenta_pago").Visible = False
            .Columns("nombre_cuenta").Visible = False
        End With
    End Sub

    ''' <summary>
    ''' Mirrors the debit handler with the roles swapped. A credit on a receivable opens the payment
    ''' panel with pending receivables, and a credit on a payable opens the installment panel. A
    ''' credit typed while a debit is present is reset to zero.
    ''' </summary>
    Private Sub txtCre_Leave(sender As Object, e As System.EventArgs) Handles txtCre.Leave
        On Error GoTo ErrPrincipal
        If txtCre.Text = "" Then txtCre.Text = "0.00"
        Me.txtCre.Text = Format(f_Val(txtCre.Text), "N2")
        If f_Val(txtDeb.Text) > 0 And f_Val(txtCre.Text) > 0 Then
            MsgBox("Ya se asignó valor débito.", MsgBoxStyle.Information, g_strApp)
            txtCre.Text = "0.00"
            Exit Sub
        ElseIf f_Val(txtCre.Text) = 0 Then
            Exit Sub
        End If
        Dim dt As DataTable = f_dtDataTable("SELECT cuenta_cobrar FROM con_cuenta_tratamiento_especial ", g_strConexion)
        Dim longitud As Integer
        If dt.Rows.Count > 0 Then
            longitud = Len(dt.Rows(0).Item("cuenta_cobrar"))
            If longitud > 0 Then
                If Mid(Me.txtCodC.Text, 1, longitud) = dt.Rows(0).Item("cuenta_cobrar") And Not f_Val(txtCre.Text) = 0 Then
                    pnlPago.Visible = True
                    pnlPago.Top = 0
                    pnlPago.Left = Me.Width / 2 - pnlPago.Width / 2
                    Call GrillaPago()
                    Call BuscarCuentaPorCobrar()
                    Me.f.Enabled = False : Me.fC.Enabled = False : Me.dgv.Enabled = False
                    blnCxC = True
                    For x As Integer = 0 To dgvPago.RowCount - 1
                        dgvPago.Rows(x).Cells(7).Value = g_strCodigoTercero
                        dgvPago.Rows(x).Cells(8).Value = Me.txtCodC.Text
                        dgvPago.Rows(x).Cells(9).Value = g_strNombreCuenta
                    Next
                    lblComprobante.Text = Me.Tag & " --> " & txtNro.Text
                    lblAsentado.Text = Format(Me.txtCre.Text, "N2")
                End If
            End If
        End If
        dt = f_dtDataTable("SELECT cuenta_pagar FROM con_cuenta_tratamiento_especial ", g_strConexion)
        If dt.Rows.Count > 0 Then
            longitud = Len(dt.Rows(0).Item("cuenta_pagar"))
            If longitud > 0 Then
                ' In this path the installment panel uses a compact layout: fv is hidden and fp
                ' and dgvCuotas are moved up and resized. Cells 4 to 6 of every installment row
                ' receive the NIT, account code and account name.
                If Mid(Me.txtCodC.Text, 1, longitud) = dt.Rows(0).Item("cuenta_pagar") And Not f_Val(txtCre.Text) = 0 Then
                    pnlCuotas.Visible = True
                    Call GrillaCuota()
                    blnCxP = True
                    pnlCuotas.Top = 0
                    pnlCuotas.Left = Me.Width / 2 - pnlCuotas.Width / 2
                    fv.Visible = False
                    fp.Top = 8
                    dgvCuotas.Top = 88
                    dgvCuotas.Height = 267
                    lblDiferencia.Text = Format(f_Val(txtCre.Text), "N2")
                    lblCodigo.Text = Me.txtCodC.Text
                    lblCuenta.Text = g_strNombreCuenta
                    For x As Integer = 0 To dgvCuotas.RowCount - 1
                        dgvCuotas.Rows(x).Cells(4).Value = Me.txtNit.Text
                        dgvCuotas.Rows(x).Cells(5).Value = Me.txtCodC.Text
                        dgvCuotas.Rows(x).Cells(6).Value = g_strNombreCuenta
                    Next

                    Me.f.Enabled = False : Me.dgv.Enabled = False : Me.fC.Enabled = False
                    ' Focus goes to rbtOpcion0 here, whereas the debit path focuses
                    ' txtIdentificacion.
                    rbtOpcion0.Focus()
                End If
            End If
        End If
        Exit Sub
ErrPrincipal:
        pg.f_blnError("")
    End Sub
    ''' <summary>
    ''' Filters receivables by both account code and third party and skips settled installments. It
    ''' stores ide_detalle in column 6, whereas the payable search stores ide_encabezado. When the
    ''' query is empty, or every row is settled, it shows a message, hides the panel and returns
    ''' focus to the credit box.
    ''' </summary>
    Private Sub BuscarCuentaPorCobrar()
        Dim dtCuenta As DataTable = f_dtDataTable("SELECT * FROM view_con_cartera_encabezado_detalle WHERE cod_cuenta ='" & Replace(Me.txtCodC.Text, "'", "''") & "' AND cod_ter ='" & Replace(g_strCodigoTercero, "'", "''") & "' ORDER BY num_encabezado, num_cuota", g_strConexion)
        If Not dtCuenta.Rows.Count = 0 Then
            With Me.dgvPago
                For A As Integer = 0 To dtCuenta.Rows.Count - 1
                    If Not dtCuenta.Rows(A)("vlr_cuota") - dtCuenta.Rows(A)("vlr_abono") = 0 Then
                        .Rows.Add()
                        .Rows(.RowCount - 1).Cells(0).Value = dtCuenta.Rows(A)("cod_tmc")
                        .Rows(.RowCount - 1).Cells(1).Value = dtCuenta.Rows(A)("num_encabezado")
                        .Rows(.RowCount - 1).Cells(2).Value = dtCuenta.Rows(A)("num_cuota")
                        .Rows(.RowCount - 1).Cells(3).Value = dtCuenta.Rows(A)("vlr_cuota") - dtCuenta.Rows(A)("vlr_abono")
                        .Rows(.RowCount - 1).Cells(5).Value = dtCuenta.Rows(A)("vlr_cuota") - dtCuenta.Rows(A)("vlr_abono")
                        .Rows(.RowCount - 1).Cells(6).Value = dtCuenta.Rows(A)("ide_detalle")
                    End If
                Next
                If dgvPago.RowCount = 0 Then
                    MsgBox("El Cliente no tiene Cuentas por Cobrar pendientes.", MsgBoxStyle.Information, g_strApp)
                    pnlPago.Visible = False
                    txtCre.Focus()
                End If
            End With
        Else
            MsgBox("El Cliente no tiene Cuentas por Cobrar pendientes.", MsgBoxStyle.Information, g_strApp)
            pnlPago.Visible = False
            txtCre.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when both the voucher number and the description are filled. Otherwise it
    ''' shows a message, focuses the first empty box and returns the default False.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        If txtNro.Text = "" Then
            MsgBox("Digite el número del comprobante.", MsgBoxStyle.Information, g_strApp)
            txtNro.Focus()
        ElseIf txtDes.Text = "" Then
            MsgBox("Digite la descripción del comprobante.", MsgBoxStyle.Information, g_strApp)
            txtDes.Focus()
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Same pattern for the account code and NIT: the first empty one is reported and focused, and
    ''' the result is False.
    ''' </summary>
    Private Function f_blnDatosCorrectosAsignar() As Boolean
        If txtCodC.Text = "" Then
            MsgBox("Debe ingresar el código de la cuenta que se va a asignar. ", MsgBoxStyle.Information, g_strApp)
            txtCodC.Focus()
        ElseIf txtNit.Text = "" Then
            MsgBox("Debe ingresar el tercero al cual se le va a realizar el comprobante. ", MsgBoxStyle.Information, g_strApp)
            txtNit.Focus()
        Else
            Return True
        End If
    End Function

End Class
