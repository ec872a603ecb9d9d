''' <summary>
''' An invoice, once saved, is also the receivable (FVE: con_cartera_*) or the payable (FCO: con_acreedor_*) of its
''' third parties: one header for the invoice number (a single fixed instalment) and one instalment a line that carries a
''' third party, the debit lines of a sale and the credit lines of a purchase, unpaid (no abono, no paying voucher).
''' Editing the invoice writes them again.
''' </summary>
Partial Public Class frmMovimientoContabilidadFacturaRegistro

    Private Sub frmMovimientoContabilidadFacturaRegistro_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Runs only when the form closes with OK, which btnGuardar sets after committing the
        ' voucher. This write therefore uses its own transaction, and a failure here rolls back
        ' only the receivable or payable.
        If Me.DialogResult <> DialogResult.OK Then Exit Sub
        Dim strTipo As String = Convert.ToString(Tag)
        ' A purchase invoice goes to con_acreedor from its credit lines. Any other Tag goes to
        ' con_cartera from its debit lines.
        Dim strTabla As String = IIf(strTipo = FACTURA_COMPRA, "con_acreedor", "con_cartera")
        Dim strValor As String = IIf(strTipo = FACTURA_COMPRA, "credito", "debito")
        Dim dtmFecha As Date = CDate(txtFecha.Text)
        Dim tran As SqlTransaction = Nothing
        Try
            tran = cn.BeginTransaction()
            Dim cmd As New SqlCommand("", cn, tran)
            cmd.Parameters.AddWithValue("@tipo", strTipo)
            cmd.Parameters.AddWithValue("@num", txtNro.Text)
            ' Earlier rows for this type and number are deleted, detail first and then header, so
            ' saving again replaces them instead of duplicating them.
            cmd.CommandText = "DELETE FROM " & strTabla & "_detalle WHERE ide_encabezado IN (SELECT ide_encabezado FROM " & strTabla &
                              "_encabezado WHERE cod_tipo_movimiento = @tipo AND num_encabezado = @num)"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "DELETE FROM " & strTabla & "_encabezado WHERE cod_tipo_movimiento = @tipo AND num_encabezado = @num"
            cmd.ExecuteNonQuery()
            ' The total counts only lines that carry a tercero. For example, debit lines of 300
            ' and 200 with terceros and one of 100 without give 500.
            Dim dblTotal As Double
            For Each r As DataGridViewRow In dgv.Rows
                If pg.f_strNulo(r.Cells("codigo_tercero").Value) <> "" Then dblTotal += pg.f_Val(r.Cells(strValor).Value)
            Next
            ' A zero total commits just the deletions, so an invoice with no tercero amounts ends
            ' with no receivable or payable.
            If dblTotal = 0 Then
                tran.Commit()
                Exit Sub
            End If
            cmd.CommandText = "INSERT INTO " & strTabla & "_encabezado (cod_tipo_movimiento, num_encabezado, fec_encabezado, des_encabezado, for_pago, num_cuotas, vlr_por_pagar) " &
                              "VALUES (@tipo, @num, @fec, @des, '1', 1, @total)"
            cmd.Parameters.AddWithValue("@fec", dtmFecha)
            cmd.Parameters.AddWithValue("@des", txtDes.Text)
            cmd.Parameters.AddWithValue("@total", dblTotal)
            cmd.ExecuteNonQuery()
            ' Reads back the header just inserted, inside the same transaction, to tie its
            ' instalments to it.
            cmd.CommandText = "SELECT MAX(ide_encabezado) FROM " & strTabla & "_encabezado WHERE cod_tipo_movimiento = @tipo AND num_encabezado = @num"
            cmd.Parameters.AddWithValue("@ide", cmd.ExecuteScalar())
            cmd.CommandText = "INSERT INTO " & strTabla & "_detalle (ide_encabezado, cod_cuenta, nom_cuenta, cod_tercero, num_cuota, fec_cuota, vlr_cuota, vlr_abono) " &
                              "VALUES (@ide, @cue, @nom, @ter, 1, @fec, @vlr, 0)"
            ' The parameters are created once and only their values change on each line.
            Dim pCue = cmd.Parameters.AddWithValue("@cue", ""), pNom = cmd.Parameters.AddWithValue("@nom", ""),
                pTer = cmd.Parameters.AddWithValue("@ter", ""), pVlr = cmd.Parameters.AddWithValue("@vlr", 0.0)
            For Each r As DataGridViewRow In dgv.Rows
                ' Lines with no tercero or a zero amount get no instalment. Each remaining line
                ' becomes instalment 1 with no abono.
                If pg.f_strNulo(r.Cells("codigo_tercero").Value) = "" Or pg.f_Val(r.Cells(strValor).Value) = 0 Then Continue For
                pCue.Value = pg.f_strNulo(r.Cells("Codigo").Value)
                pNom.Value = pg.f_strNulo(r.Cells("cuenta").Value)
                pTer.Value = pg.f_strNulo(r.Cells("codigo_tercero").Value)
                pVlr.Value = pg.f_Val(r.Cells(strValor).Value)
                cmd.ExecuteNonQuery()
            Next
            tran.Commit()
        Catch ex As Exception
            SqlS.DeshacerTransaccion(tran)
            MsgBox(ex.Message, MsgBoxStyle.Critical, g_strApp)
        End Try
    End Sub
End Class
