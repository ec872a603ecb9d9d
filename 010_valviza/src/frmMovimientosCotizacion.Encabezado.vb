' Handles header events of the quotation form: it filters keystrokes in the grid's edit box by
' column, switches the payment-day box between cash and credit, and fills the customer and
' preparer name boxes from their identification text. Each select button calls SeleccionarTercero
' with the identification text and a flag (True for customer, False for preparer), then
' BuscarTercero; leaving an identification box runs only BuscarTercero.
Imports System.Xml.Serialization
Imports FirebirdSql.Data.FirebirdClient
Partial Public Class frmMovimientosCotizacion
    Inherits System.Windows.Forms.Form

    Private Sub cellTextBox_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cellTextBox.KeyPress
        With dgvDatos
            ' Column names are compared in lower case, so casing differences between m_strCol and
            ' the grid column names do not matter; columns matching none of these keep the typed
            ' key.
            If m_strCol.ToLower = .Columns.Item("val_cotizado").Name.ToLower Or m_strCol.ToLower = .Columns.Item("iva_articulo").Name.ToLower Or m_strCol.ToLower = .Columns.Item("por_descuento").Name.ToLower Then
                e.KeyChar = PF(cellTextBox, e.KeyChar)
            ElseIf m_strCol.ToLower = .Columns.Item("can_articulo").Name.ToLower Then
                e.KeyChar = Entero(e.KeyChar, "")
            End If
        End With
    End Sub

    Private Sub rbtFormaPagoContado_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbtFormaPagoContado.CheckedChanged
        If rbtFormaPagoContado.Checked Then
            txtDiaPago.Enabled = False
            ' Cash means zero payment days; choosing credit re-enables the box but leaves this "0"
            ' until edited.
            txtDiaPago.Text = "0"
        End If
    End Sub

    Private Sub rbtFormaPagoCredito_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbtFormaPagoCredito.CheckedChanged
        If rbtFormaPagoCredito.Checked Then
            txtDiaPago.Enabled = True
        End If
    End Sub

    Private Sub btnSeleccionarCliente_Click(sender As System.Object, e As System.EventArgs) Handles btnSeleccionarCliente.Click
        SeleccionarTercero(txtIdentificacionCliente.Text, True)
        ' Runs after selection so the name box matches whatever the identification text holds at
        ' that point.
        BuscarTercero(txtIdentificacionCliente.Text, txtCliente)
    End Sub

    Private Sub txtIdentificacionCliente_Leave(sender As System.Object, e As System.EventArgs) Handles txtIdentificacionCliente.Leave
        BuscarTercero(txtIdentificacionCliente.Text, txtCliente)
    End Sub

    Private Sub btnSeleccionarVendedor_Click(sender As System.Object, e As System.EventArgs) Handles btnSeleccionarVendedor.Click
        SeleccionarTercero(txtIdentificacionElabora.Text, False)
        BuscarTercero(txtIdentificacionElabora.Text, txtElabora)
    End Sub

    Private Sub txtIdentificacionElabora_Leave(sender As System.Object, e As System.EventArgs) Handles txtIdentificacionElabora.Leave
        BuscarTercero(txtIdentificacionElabora.Text, txtElabora)
    End Sub

    Private Sub dgvDatos_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDatos.CellContentClick

    End Sub
End Class
