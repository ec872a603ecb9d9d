' Handles the detail grid of an opening-balance voucher: it validates and appends account lines,
' recomputes the debit, credit and difference labels, and removes lines, deleting them from the
' database when they were already stored. The installment and payment panels copy their accepted
' rows into dgvCuotas1 or dgvPago1 and then call btnAsignar_Click, so the account line is added
' only after that data is captured. Saving opens the shared g_Tran, runs Guardar and commits. Only
' after the commit, and only when debits equal credits, it can print. Printing fills a staging
' table that the Crystal report reads.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class frmMovimientoContabilidadSaldoInicialRegistroniif
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs f_blnDatosCorrectosAsignar first, then requires an account code and a non-zero debit or
    ''' credit. Any runtime error jumps to L0.
    ''' </summary>
    Private Sub btnAsignar_Click(sender As System.Object, e As System.EventArgs) Handles btnAsignar.Click
        On Error GoTo L0
        If Not f_blnDatosCorrectosAsignar() Then Exit Sub
        If txtCodC.Text = "" Then
            MsgBox("Digite el código de la cuenta.", MsgBoxStyle.Information, g_strApp)
            txtCodC.Focus()
            Exit Sub
        ElseIf pg.f_Val(txtDeb.Text) = 0 And pg.f_Val(txtCre.Text) = 0 Then
            MsgBox("La cantidad débito o crédito debe ser diferente de 0.", MsgBoxStyle.Information, g_strApp)
            txtDeb.Focus()
            Exit Sub
        End If
        Dim dRestante As Double
        If sNaturaleza = "D" And pg.f_Val(txtCre.Text) > 0 Then
            dRestante = dSaldoCuenta - pg.f_Val(txtCre.Text)
        ElseIf sNaturaleza = "C" And pg.f_Val(txtDeb.Text) > 0 Then
            dRestante = dSaldoCuenta - pg.f_Val(txtDeb.Text)
        End If

        With dgv
            'agregar los datos a la grilla
            If Not g_blnEditando Then
                If .RowCount = 0 Then
                    lngItem = 1
                Else
                    lngItem += 1
                End If
            Else
                If .RowCount = 0 Then
                    lngItem = 1
                Else
                    lngItem = pg.f_Val(.Rows(.RowCount - 1).Cells("Item").Value) + 1
                End If
            End If
            ' The new row is always appended at the end, with amounts stored as "N2" formatted
            ' strings.
            .Rows.Add()
            With .Rows(.RowCount - 1)
                .Cells("codigo").Value = txtCodC.Text
                .Cells("debito").Value = Format(pg.f_Val(txtDeb.Text), "N2")
                .Cells("credito").Value = Format(pg.f_Val(txtCre.Text), "N2")
                .Cells("cuenta").Value = g_strNombreCuenta
                .Cells("nit").Value = txtNit.Text
                .Cells("tercero").Value = g_strNombreTercero
                .Cells("codigo_tercero").Value = g_strCodigoTercero
                .Cells("item").Value = lngItem
                lblDeb.Text = Format(pg.f_Val(lblDeb.Text) + pg.f_Val(.Cells("debito").Value), "N2")
                lblCre.Text = Format(pg.f_Val(lblCre.Text) + pg.f_Val(.Cells("credito").Value), "N2")
            End With
            ' The labels are then rebuilt from every row, so the totals reflect the whole grid and
            ' not just the line just added.
            lblDeb.Text = "0.00"
            lblCre.Text = "0.00"
            lblDif.Text = "0.00"
            ' Example: rows with debit 100 and credit 40 end with lblDeb 100.00, lblCre 40.00 and
            ' lblDif 60.00.
            For I As Integer = 0 To .RowCount - 1
                lblDeb.Text = Format(pg.f_Val(lblDeb.Text) + pg.f_Val(.Rows(I).Cells("debito").Value), "N2")
                lblCre.Text = Format(pg.f_Val(lblCre.Text) + pg.f_Val(.Rows(I).Cells("credito").Value), "N2")
                lblDif.Text = Format(pg.f_Val(lblDeb.Text) - pg.f_Val(lblCre.Text), "N2")
            Next
            ' lblDif becomes the absolute difference and txtVlrDoc the larger total. Debit 100
            ' against credit 40 gives 60.00 and 100.00, and equal totals put the common value in
            ' txtVlrDoc.
            If pg.f_Val(lblDeb.Text) > pg.f_Val(lblCre.Text) Then
                lblDif.Text = Format(pg.f_Val(lblDeb.Text) - pg.f_Val(lblCre.Text), "N2")
                txtVlrDoc.Text = Format(pg.f_Val(lblDeb.Text), "N2")
            ElseIf pg.f_Val(lblDeb.Text) < pg.f_Val(lblCre.Text) Then
                lblDif.Text = Format(pg.f_Val(lblCre.Text) - pg.f_Val(lblDeb.Text), "N2")
                txtVlrDoc.Text = Format(pg.f_Val(lblCre.Text), "N2")
            ElseIf Val(Str(CDbl(lblDeb.Text))) = Val(Str(CDbl(lblCre.Text))) Then
                txtVlrDoc.Text = Format(pg.f_Val(lblCre.Text), "N2")
            End If
            If pg.f_Val(lblDeb.Text) = pg.f_Val(lblCre.Text) Then
                lblDif.Text = "0.00"
            End If
            dblValorCheque = 0
            ' For EGR vouchers, the document value is first the difference, when it is non-zero.
            ' It is then replaced by the running sum of credits on rows whose code starts with
            ' "1110" or "1125". Credits of 300 and 200 on such rows give 500.00.
            If Me.Tag = "EGR" Then
                If Not pg.f_Val(lblDif.Text) = 0 Then
                    txtVlrDoc.Text = Format(pg.f_Val(lblDif.Text), "N2")
                End If
                For x As Int32 = 0 To dgv.RowCount - 1
                    If Mid(dgv.Rows(x).Cells("codigo").Value, 1, 4) = "1110" Or Mid(dgv.Rows(x).Cells("codigo").Value, 1, 4) = "1125" Then
                        dblValorCheque += pg.f_Val(dgv.Rows(x).Cells("credito").Value)
                        txtVlrDoc.Text = Format(dblValorCheque, "N2")
                    End If
                Next

            End If
        End With
        ' Resets the line inputs so the next line can be typed straight into the account code.
        bEncontradoTercero = False
        txtDeb.Text = "0.00"
        txtCre.Text = "0.00"
        txtCodC.Text = ""
        sTMCAfe = ""
        txtCodC.Focus()
        Exit Sub
' After the error is reported, execution falls into rError, which rolls back g_Tran when
' pg.f_blnError says so.
L0:
Sys_Software.CatchError("", Err)
rError:
        If pg.f_blnError() Then SqlS.DeshacerTransaccion(g_Tran)
    End Sub
    ''' <summary>
    ''' Totals columns 4 and 5 from row 0 to the last row through pg.f_dblCalcularTotal, and shows
    ''' the difference as an absolute value. Unlike btnAsignar_Click, it leaves txtVlrDoc unchanged.
    ''' </summary>
    Private Sub CalcularTotalesGrilla()
        lblDeb.Text = Format(pg.f_dblCalcularTotal(dgv, 0, 4, dgv.RowCount - 1, 4), "N2")
        lblCre.Text = Format(pg.f_dblCalcularTotal(dgv, 0, 5, dgv.RowCount - 1, 5), "N2")
        lblDif.Text = Format(Math.Abs(pg.f_Val(lblDeb.Text) - pg.f_Val(lblCre.Text)), "N2")
    End Sub
    ''' <summary>
    ''' A current row with ide_detalle above 0 is first deleted from CON_DETALLE_MOVIMIENTO_SAL_INI,
    ''' matched by detail id, account code and Item, using g_Tran as it stands. The grid row is
    ''' removed and the totals are recomputed either way.
    ''' </summary>
    Private Sub btnQuitar_Click(sender As System.Object, e As System.EventArgs) Handles btnQuitar.Click
        If dgv.RowCount = 0 Then Exit Sub
        If pg.f_Val(dgv.Rows(dgv.CurrentRow.Index).Cells("ide_detalle").Value) > 0 Then
            ' Single quotes in the account code are doubled before it is embedded in the SQL text.
            f_intSQL("DELETE FROM CON_DETALLE_MOVIMIENTO_SAL_INI WHERE Ide_Det =" & dgv.Rows(dgv.CurrentRow.Index).Cells("ide_detalle").Value & " AND Cod_Cue ='" & Replace(Convert.ToString(dgv.Rows(dgv.CurrentRow.Index).Cells("codigo").Value), "'", "''") & "' AND " & "Item =" & dgv.Rows(dgv.CurrentRow.Index).Cells("Item").Value & ";", cn, g_Tran)
        End If
        dgv.Rows.RemoveAt(dgv.CurrentRow.Index)
        CalcularTotalesGrilla()
    End Sub
    ''' <summary>
    ''' Refreshes frmMovContabilidad by invoking its search button handler directly.
    ''' </summary>
    Private Sub Actualizar()
        With frmMovContabilidad
            .btnBuscar_Click(.btnBuscar, New System.EventArgs)
        End With
    End Sub
    ''' <summary>
    ''' dgvCuotas1 is cleared first, so it only ever holds the installments accepted this time.
    ''' </summary>
    Private Sub btnAceptar_Click(sender As System.Object, e As System.EventArgs) Handles btnAceptar.Click
        dgvCuotas1.RowCount = 0
        ' With option 1, the whole pending difference becomes the total and the difference is
        ' forced to zero, so the check below passes.
        If Me.rbtOpcion1.Checked Then
            lblTotal.Text = lblDiferencia.Text
            lblDiferencia.Text = "0.00"
        End If

        With dgvCuotas
            If pg.f_Val(lblDiferencia.Text) <> 0 Then
                MsgBox("El valor de las cuotas no es igual al valor de la cuenta por cobrar, se debe corregir los valores.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
            ' Loops backwards so that removing a row does not shift the indexes still to be
            ' visited. Rows where both cell 1 and cell 3 are zero are dropped.
            For i = (.RowCount - 1) To 0 Step -1
                If Val(.Rows(i).Cells(1).Value) = 0 And Val(.Rows(i).Cells(3).Value) = 0 Then
                    .Rows.RemoveAt(i)
                End If
            Next
        End With
        With dgvCuotas
            ' Copies cells 0 to 6 of each remaining installment row into dgvCuotas1.
            For i = 0 To .RowCount - 1
                dgvCuotas1.Rows.Add()
                dgvCuotas1.Rows.Item(dgvCuotas1.RowCount - 1).Cells(0).Value = .Rows(i).Cells(0).Value
                dgvCuotas1.Rows.Item(dgvCuotas1.RowCount - 1).Cells(1).Value = .Rows(i).Cells(1).Value
                dgvCuotas1.Rows.Item(dgvCuotas1.RowCount - 1).Cells(2).Value = .Rows(i).Cells(2).Value
                dgvCuotas1.Rows.Item(dgvCuotas1.RowCount - 1).Cells(3).Value = .Rows(i).Cells(3).Value
                dgvCuotas1.Rows.Item(dgvCuotas1.RowCount - 1).Cells(4).Value = .Rows(i).Cells(4).Value
                dgvCuotas1.Rows.Item(dgvCuotas1.RowCount - 1).Cells(5).Value = .Rows(i).Cells(5).Value
                dgvCuotas1.Rows.Item(dgvCuotas1.RowCount - 1).Cells(6).Value = .Rows(i).Cells(6).Value

            Next
            GrillaCuota()
            pnlCuotas.Visible = False
            f.Enabled = True
            dgv.Enabled = True
            fC.Enabled = True
            ' Adds the account line only after the installments are stored, then re-enables the
            ' controls disabled while the panel was open.
            btnAsignar_Click(btnAsignar, New System.EventArgs)
        End With
    End Sub
    Private Sub btnAceptarPago_Click(sender As System.Object, e As System.EventArgs) Handles btnAceptarPago.Click
        Dim j As Integer
        Dim z As Double
        With dgvPago
            ' The payment amounts in column 4 must add up to lblAsentado once both are rounded to
            ' two decimals. For example, 150.004 and 150.00 both round to 150.00 and pass.
            For J = 0 To dgvPago.RowCount - 1
                z += pg.f_Val(dgvPago.Rows(J).Cells(4).Value)
            Next
            If Math.Round(z, 2) <> Math.Round(pg.f_Val(lblAsentado.Text), 2) Then
                MsgBox("El valor de la cuota no corresponde al valor que se desea asentar.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
            ' Zero-amount payment rows are removed backwards so the indexes stay valid.
            For I = (.RowCount - 1) To 0 Step -1
                If Val(dgvPago.Rows(I).Cells(4).Value) = 0 Then
                    .Rows.RemoveAt(I)
                End If
            Next
        End With
        With dgvPago
            ' Copies cells 0 to 9 into dgvPago1 without clearing it first, so accepted payments
            ' accumulate there.
            For i = 0 To .RowCount - 1
                If pg.f_Val(dgvPago.Rows(i).Cells(4).Value) = 0 Then Continue For
                dgvPago1.Rows.Add()
                dgvPago1.Rows.Item(dgvPago1.RowCount - 1).Cells(0).Value = .Rows(i).Cells(0).Value
                dgvPago1.Rows.Item(dgvPago1.RowCount - 1).Cells(1).Value = .Rows(i).Cells(1).Value
                dgvPago1.Rows.Item(dgvPago1.RowCount - 1).Cells(2).Value = .Rows(i).Cells(2).Value
                dgvPago1.Rows.Item(dgvPago1.RowCount - 1).Cells(3).Value = .Rows(i).Cells(3).Value
                dgvPago1.Rows.Item(dgvPago1.RowCount - 1).Cells(4).Value = .Rows(i).Cells(4).Value
                dgvPago1.Rows.Item(dgvPago1.RowCount - 1).Cells(5).Value = .Rows(i).Cells(5).Value
                dgvPago1.Rows.Item(dgvPago1.RowCount - 1).Cells(6).Value = .Rows(i).Cells(6).Value
                dgvPago1.Rows.Item(dgvPago1.RowCount - 1).Cells(7).Value = .Rows(i).Cells(7).Value
                dgvPago1.Rows.Item(dgvPago1.RowCount - 1).Cells(8).Value = .Rows(i).Cells(8).Value
                dgvPago1.Rows.Item(dgvPago1.RowCount - 1).Cells(9).Value = .Rows(i).Cells(9).Value
            Next
            pnlPago.Visible = False
            f.Enabled = True
            dgv.Enabled = True
            fC.Enabled = True
            btnAsignar_Click(btnAsignar, New System.EventArgs)
            ' dgvPago is emptied only after btnAsignar_Click has run.
            dgvPago.RowCount = 0
        End With
    End Sub
    ''' <summary>
    ''' A non-empty number is padded to eight digits and then locked; for example "45" becomes
    ''' "00000045". An empty box is left editable.
    ''' </summary>
    Private Sub txtNro_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtNro.LostFocus
        If txtNro.Text = "" Then Exit Sub
        txtNro.Text = txtNro.Text.PadLeft(8, "0"c)
        txtNro.Enabled = False
    End Sub
    ''' <summary>
    ''' An empty value is treated as 0, so the box always ends in "N2" form, such as "0.00".
    ''' </summary>
    Private Sub txtVlrDoc_Leave(sender As System.Object, e As System.EventArgs) Handles txtVlrDoc.Leave
        If txtVlrDoc.Text = "" Then txtVlrDoc.Text = "0"
        txtVlrDoc.Text = Format(pg.f_Val(txtVlrDoc.Text), "N2")
    End Sub
    ''' <summary>
    ''' Checks run in order: f_blnDatosCorrectos, a non-empty grid, then the user's confirmation.
    ''' Errors are trapped only after these checks.
    ''' </summary>
    Private Sub btnGuardar_Click(sender As System.Object, e As System.EventArgs) Handles btnGuardar.Click
        If Not f_blnDatosCorrectos() Then Exit Sub
        If dgv.RowCount = 0 Then
            MsgBox("El comprobante no tiene detalles no se puede guardar", MsgBoxStyle.Information, g_strApp)
            txtCodC.Focus()
            Exit Sub
        End If
        If MsgBox("Desea guardar los cambios realizados?.", MsgBoxStyle.YesNo + MsgBoxStyle.Information, My.Application.Info.ProductName) = MsgBoxResult.No Then Exit Sub
        System.Windows.Forms.Application.DoEvents()
        On Error GoTo L0
        ' Re-enables the number box that txtNro_LostFocus locked.
        txtNro.Enabled = True
        'DES:INICIO DE TRANSACCION
        g_Tran = cn.BeginTransaction
        ' Guardar runs inside the new g_Tran, and its work is committed on the next line.
        Guardar()
        'COMMIT DE TRANSACION
        g_Tran.Commit()

        ' imprimir el comprobante solo si esta cuadrada la informacion
        If pg.f_Val(lblDeb.Text) <> pg.f_Val(lblCre.Text) Or dgv.RowCount = -1 Then Exit Sub
        If MsgBox("Desea imprimir el comprobante?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, My.Application.Info.ProductName) = MsgBoxResult.Yes Then
            ImprimirComprobante()
        End If

        ' DialogResult is set to OK only on this path, so an unbalanced voucher is saved but
        ' leaves it unset.
        DialogResult = DialogResult.OK

        Exit Sub
' Rolls back when pg.f_blnError reports an error, and closes the form when the error source is
' "sys_software".
L0:
        Dim strModulo As String = Err.Source
        If pg.f_blnError() Then SqlS.DeshacerTransaccion(g_Tran)
        If strModulo = "sys_software" Then Me.Close()
    End Sub
    ''' <summary>
    ''' Clears the description, observation, account and NIT boxes, and resets the amounts to
    ''' "0.00".
    ''' </summary>
    Private Sub LimpiarObjetos()

        txtDes.Text = ""


        txtObs.Text = ""
        txtCodC.Text = ""
        txtNit.Text = ""
        txtDeb.Text = "0.00"
        txtCre.Text = "0.00"
    End Sub

#Region "IMPRIMIR"
    ''' <summary>
    ''' Uses its own transaction to empty CON_IMPRIMIR_MOVIMIENTO. It refills the table from
    ''' VIEW_CON_ENCABEZADO_DETALLE for dIdEncabezado and commits before the report reads the table.
    ''' </summary>
    Private Sub ImprimirComprobante()
        On Error GoTo L0
        g_Tran = cn.BeginTransaction
        f_intSQL("DELETE FROM CON_IMPRIMIR_MOVIMIENTO;", cn, g_Tran)
        f_intSQL("INSERT INTO CON_IMPRIMIR_MOVIMIENTO (ID_ENC, NUM_ENC, FEC_ENC, DES_ENC, DEB_ENC, CRE_ENC, NUM_DOC, VLR_DOC, COD_RET, RET_ENC, IVA_ENC, OBS_ENC, COD_CUE, NOM_CUE, DEB_DET, CRE_DET, BAS_GRA, COD_TER, NIT_TER, NOM_TER, COD_TMC, NOM_TMC) " &
                "SELECT ID_ENC, NUM_ENC, FEC_ENC, DES_ENC, DEB_ENC, CRE_ENC, NUM_DOC, VLR_DOC, COD_RET, RET_ENC, IVA_ENC, OBS_ENC, COD_CUE, NOM_CUE, DEB_DET, CRE_DET, BAS_GRA, COD_TER, NIT_TER, NOM_TER, COD_TMC, NOM_TMC " &
                "FROM VIEW_CON_ENCABEZADO_DETALLE WHERE ID_ENC=" & dIdEncabezado & ";", cn, g_Tran)


        ' Turns txtVlrDoc into words through pg.f_strNumeroPalabra with the country's currency
        ' names. The upper-cased text is written, apostrophes doubled, into TOT_LET on every
        ' staged row.
        lblT.Text = UCase(pg.f_strNumeroPalabra(Str(CDbl(txtVlrDoc.Text)), " " & monedapais, monedapais1))
        f_intSQL("UPDATE CON_IMPRIMIR_MOVIMIENTO SET TOT_LET='" & Replace(lblT.Text, "'", "''") & "';", cn, g_Tran)
        g_Tran.Commit()

        Dim cr As ReportDocument = New ReportDocument
        On Error GoTo L0
        ' EGR vouchers use the expense report and also get the manager and treasurer formula
        ' fields. Any other Tag uses the general movement report.
        If Me.Tag = "EGR" Then
            cr.Load(My.Application.Info.DirectoryPath & "\Reportes\Con_Comprobante_Egreso.rpt", OpenReportMethod.OpenReportByDefault)
            cr.DataDefinition.FormulaFields.Item("Nombre_Gerente").Text = "'" & Replace(UCase(g_strNombreGerente), "'", "''") & "'"
            cr.DataDefinition.FormulaFields.Item("Cargo_Gerente").Text = "'" & Replace(UCase(g_strCargoGerente), "'", "''") & "'"
            cr.DataDefinition.FormulaFields.Item("Nombre_Tesorero").Text = "'" & Replace(UCase(g_strNombreTesorero), "'", "''") & "'"
            cr.DataDefinition.FormulaFields.Item("Cargo_Tesorero").Text = "'" & Replace(UCase(g_strCargoTesorero), "'", "''") & "'"
        Else
            cr.Load(My.Application.Info.DirectoryPath & "\Reportes\Con_Comprobante_Movimiento.rpt", OpenReportMethod.OpenReportByDefault)
        End If
        ' Formula values are wrapped in single quotes with inner apostrophes doubled, so each is
        ' passed as a string literal.
        cr.DataDefinition.FormulaFields.Item("entidad").Text = "'" & Replace(g_strNombreEntidad, "'", "''") & "'"
        cr.DataDefinition.FormulaFields.Item("informacion").Text = "'" & Replace(g_strInformacion, "'", "''") & "'"
        ' Reads the staging table through g_strConexion after the commit, so it sees the rows just
        ' inserted.
        cr.SetDataSource(f_dtDataTable("SELECT * FROM con_imprimir_movimiento", g_strConexion))


        ' Prints one copy, uncollated, covering pages 1 to 20.
        cr.PrintToPrinter(1, False, 1, 20)
' Also reached on normal completion; rollback happens only when pg.f_blnError reports an error.
L0:
        If pg.f_blnError() Then SqlS.DeshacerTransaccion(g_Tran)
    End Sub

#End Region
End Class
