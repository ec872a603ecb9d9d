' Event handlers for a form that builds a list of article lines in the dgvDatos grid. The lines
' can be entered freely or loaded from a quotation or an invoice, depending on the cboTipoRemision
' index. CellBeginEdit stores the edited column's name in m_strCol, and EditingControlShowing,
' cellTextBox_KeyPress and CellEndEdit all read it later, so an edit is always routed by the
' column where it began. RowEnter keeps m_intRow on the current row for the article button, and
' cellTextBox holds the active text editor between EditingControlShowing and CellEndEdit. After
' each accepted edit, blank numeric cells become "0", limits are checked, Calculos recalculates
' the row and EliminaFilavacia runs on it.
#Region "frmMovimientosRemision, Implementación Lógica."

Option Explicit On
Imports SySObjects

Partial Public Class frmMovimientosRemision
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Closes mdisysfacturacion, not this form by itself.
    ''' </summary>
    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        mdisysfacturacion.Close()
    End Sub

    ''' <summary>
    ''' Header cells (index -1) are skipped. On Error Resume Next means a failure in ColoreaCelda or
    ''' the column lookup is ignored silently and the edit still begins.
    ''' </summary>
    Private Sub dgvDatos_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgvDatos.CellBeginEdit
        On Error Resume Next
        If e.ColumnIndex < 0 Then
            Exit Sub
        End If
        If e.RowIndex < 0 Then
            Exit Sub
        End If
        With dgvDatos
            ' This name is what CellEndEdit, EditingControlShowing and the KeyPress filter compare
            ' against, so it must be set before the editor appears.
            m_strCol = .Columns(e.ColumnIndex).Name
            ColoreaCelda(e.RowIndex)
        End With
    End Sub

    ''' <summary>
    ''' Only the btnSeleccionarArticulo column reacts; clicks on any other cell do nothing here.
    ''' </summary>
    Private Sub dgvDatos_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDatos.CellClick
        With dgvDatos
            If e.ColumnIndex = .Columns.Item("btnSeleccionarArticulo").Index Then
                ' A row is appended only when the clicked row is the last one. Example: RowCount
                ' 3, m_intRow 2 → a row is added, RowCount becomes 4 and m_intRow is recomputed as
                ' 4-2 = 2. When m_intRow is 0 it stays 0.
                If .RowCount = m_intRow + 1 Then
                    dgvDatos.Rows.Add()
                    If m_intRow > 0 Then m_intRow = .RowCount - 2
                    With .Rows(m_intRow)
                        .Cells("btnSeleccionarArticulo").Value = "..."
                    End With
                    .Rows(m_intRow).Selected = False
                    .Rows(m_intRow).Cells("cod_articulo").Selected = True
                    ' Moving CurrentCell to cod_articulo fires RowEnter, which also keeps m_intRow
                    ' on this row.
                    .CurrentCell = .Rows(m_intRow).Cells("cod_articulo")
                End If
                With .Rows(m_intRow)
                    ' The current article code is passed to the picker. BuscarArticulo and
                    ' EliminaFilavacia then act on the same m_intRow row.
                    Call Procedimientos.SeleccionarArticulo(.Cells("cod_articulo").Value)
                    Call BuscarArticulo(m_intRow)
                    Call EliminaFilavacia(m_intRow, "cod_articulo", False)
                End With
            End If
        End With
    End Sub

    Private Sub dgvDatos_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDatos.CellEndEdit
        With dgvDatos
            ' Blank cells are written as "0" first, so the f_Val comparisons and Calculos below
            ' never see an empty value in these columns.
            If String.IsNullOrEmpty(CStr(.Rows(e.RowIndex).Cells("iva_articulo").Value)) Then .Rows(e.RowIndex).Cells("iva_articulo").Value = "0"
            If String.IsNullOrEmpty(CStr(.Rows(e.RowIndex).Cells("por_descuento").Value)) Then .Rows(e.RowIndex).Cells("por_descuento").Value = "0"
            If String.IsNullOrEmpty(CStr(.Rows(e.RowIndex).Cells("val_cotizado").Value)) Then .Rows(e.RowIndex).Cells("val_cotizado").Value = "0"
            If String.IsNullOrEmpty(CStr(.Rows(e.RowIndex).Cells("can_atendida").Value)) Then .Rows(e.RowIndex).Cells("can_atendida").Value = "0"
            If String.IsNullOrEmpty(CStr(.Rows(e.RowIndex).Cells("saldo").Value)) Then .Rows(e.RowIndex).Cells("saldo").Value = "0"
            If String.IsNullOrEmpty(CStr(.Rows(e.RowIndex).Cells("costo_articulo").Value)) Then .Rows(e.RowIndex).Cells("costo_articulo").Value = "0"
            If String.IsNullOrEmpty(CStr(.Rows(e.RowIndex).Cells("can_articulo").Value)) Then .Rows(e.RowIndex).Cells("can_articulo").Value = "0"
            If String.IsNullOrEmpty(CStr(.Rows(e.RowIndex).Cells("existencias").Value)) Then .Rows(e.RowIndex).Cells("existencias").Value = "0"
            If String.IsNullOrEmpty(CStr(.Rows(e.RowIndex).Cells("val_articulo").Value)) Then .Rows(e.RowIndex).Cells("val_articulo").Value = "0"

            ' The branch is picked from m_strCol, the column where editing began, not from
            ' e.ColumnIndex.
            If m_strCol.ToLower = .Columns.Item("cod_articulo").Name.ToLower Then
                Call BuscarArticulo(e.RowIndex)
            ElseIf m_strCol.ToLower = .Columns.Item("iva_articulo").Name.ToLower Then
                ' A percentage above 100 resets both the percentage and its amount cell to 0. The
                ' row is recalculated, and Exit Sub then returns before EliminaFilavacia runs.
                If (f_Val(.Rows(e.RowIndex).Cells("iva_articulo").Value) > 100) Then
                    Call MessageBox.Show("El porcentaje no puede ser superior al 100%.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    .Rows(e.RowIndex).Cells("iva_articulo").Value = 0
                    .Rows(e.RowIndex).Cells("iva").Value = 0
                    Call Calculos(e.RowIndex, True)
                    Exit Sub
                End If
                ' cellTextBox carries a Handles clause, so clearing it detaches the KeyPress
                ' filter from the finished editor. EditingControlShowing attaches it again for the
                ' next edit.
                cellTextBox = Nothing
                Call Calculos(e.RowIndex, True)
            ElseIf m_strCol.ToLower = .Columns.Item("por_descuento").Name.ToLower Then
                ' Same rule as the VAT branch: a discount above 100 (e.g. 150) resets
                ' por_descuento and descuento to 0, recalculates the row and returns without
                ' running EliminaFilavacia.
                If (f_Val(.Rows(e.RowIndex).Cells("por_descuento").Value) > 100) Then
                    Call MessageBox.Show("El porcentaje no puede ser superior al 100%.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    .Rows(e.RowIndex).Cells("por_descuento").Value = 0
                    .Rows(e.RowIndex).Cells("descuento").Value = 0
                    Call Calculos(e.RowIndex, True)
                    Exit Sub
                End If
                cellTextBox = Nothing
                Call Calculos(e.RowIndex, True)
            ElseIf m_strCol.ToLower = .Columns.Item("val_cotizado").Name.ToLower Then
                ' A quoted price below cost is raised to the cost. Example: costo_articulo 1200,
                ' val_cotizado 1000 → the message is shown, val_cotizado becomes 1200, and then
                ' Calculos runs.
                If (f_Val(.Rows(e.RowIndex).Cells("val_cotizado").Value) < f_Val(.Rows(e.RowIndex).Cells("costo_articulo").Value)) Then
                    Call MessageBox.Show("El valor unitario no puede ser menor al valor del artículo.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    .Rows(e.RowIndex).Cells("val_cotizado").Value = f_Val(.Rows(e.RowIndex).Cells("costo_articulo").Value)
                End If
                cellTextBox = Nothing
                Call Calculos(e.RowIndex, True)
            ElseIf m_strCol.ToLower = .Columns.Item("can_atendida").Name.ToLower Then
                ' Quantity limits apply only when g_strDescargarInventario is "S" (any case). The
                ' checks run in order and only the first failing one resets can_atendida to "0".
                ' Example: existencias 10, saldo 4, can_atendida 6 passes the stock check but
                ' fails the saldo check.
                If g_strDescargarInventario.ToUpper = "S" Then
                    If (f_Val(.Rows(e.RowIndex).Cells("existencias").Value) < f_Val(.Rows(e.RowIndex).Cells("can_atendida").Value)) Then
                        Call MessageBox.Show("La can_articulo no debe ser mayor a las existencias.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        .Rows(e.RowIndex).Cells("can_atendida").Value = "0"
                    ElseIf (f_Val(.Rows(e.RowIndex).Cells("saldo").Value) < f_Val(.Rows(e.RowIndex).Cells("can_atendida").Value) And f_Val(.Rows(e.RowIndex).Cells("saldo").Value) > 0) Then
                        Call MessageBox.Show("La can_articulo no debe ser mayor que el saldo.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        .Rows(e.RowIndex).Cells("can_atendida").Value = "0"
                    ElseIf (f_Val(.Rows(e.RowIndex).Cells("can_articulo").Value) < f_Val(.Rows(e.RowIndex).Cells("can_atendida").Value) And cboTipoRemision.SelectedIndex <> 0) Then
                        Call MessageBox.Show("La can_articulo a ser atendida no debe ser mayor que la solicitada.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        .Rows(e.RowIndex).Cells("can_atendida").Value = "0"
                    End If
                End If
                cellTextBox = Nothing
                Call Calculos(e.RowIndex, True)
            End If
            ' Runs after every edit that was not rejected by the percentage branches, including
            ' article-code edits.
            Call EliminaFilavacia(e.RowIndex, "cod_articulo", False)
        End With
    End Sub

    Private Sub dgvDatos_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDatos.CellEnter
        ' Shows a 1-based position, e.g. "Registro: 3 de 5". RowCount includes the new-row
        ' placeholder when adding rows is allowed.
        stbRegistroXdeY.Text = "Registro: " & FormatNumber(dgvDatos.CurrentRow.Index + 1, 0) & " de " & FormatNumber(dgvDatos.RowCount, 0)
    End Sub

    ''' <summary>
    ''' Leaves e.Cancel untouched. An empty entry in an editable cell other than descripcion is
    ''' stored as "0" instead of being rejected, and new rows are skipped.
    ''' </summary>
    Private Sub dgvDatos_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgvDatos.CellValidating
        With dgvDatos
            If (.Rows(e.RowIndex).IsNewRow) Then Exit Sub
            If (.Rows(e.RowIndex).Cells(e.ColumnIndex).ReadOnly = True) Then Exit Sub
            If .Columns(e.ColumnIndex).Name.ToLower = .Columns.Item("descripcion").Name.ToLower Then Exit Sub
            If String.IsNullOrEmpty(CStr(e.FormattedValue)) Then .Rows(e.RowIndex).Cells(e.ColumnIndex).Value = "0"
        End With
    End Sub

    Private Sub dgvDatos_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvDatos.CurrentCellDirtyStateChanged
        On Error Resume Next
        With dgvDatos
            ' Committing on every dirty change pushes each value into the cell right away instead
            ' of waiting for the cell to lose focus. On Error Resume Next ignores a failed commit.
            If .IsCurrentCellDirty Then .CommitEdit(DataGridViewDataErrorContexts.Commit)
        End With
    End Sub

    ''' <summary>
    ''' The starting values match the "0" defaults that CellEndEdit and CellValidating enforce, so a
    ''' new row never starts with blank numeric cells.
    ''' </summary>
    Private Sub dgvDatos_DefaultValuesNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles dgvDatos.DefaultValuesNeeded
        With e.Row
            .Cells("btnSeleccionarArticulo").Value = "..."
            .Cells("iva_articulo").Value = "0"
            .Cells("por_descuento").Value = "0"
            .Cells("val_cotizado").Value = "0"
            .Cells("val_articulo").Value = "0"
            .Cells("can_articulo").Value = "0"
            .Cells("can_atendida").Value = "0"
            .Cells("existencias").Value = "0"
            .Cells("saldo").Value = "0"
            .Cells("iva").Value = "0"
            .Cells("descuento").Value = "0"
            .Cells("subtotal").Value = "0"
            .Cells("subtotaldescuento").Value = "0"
            .Cells("subtotaliva").Value = "0"
        End With
    End Sub

    Private Sub dgvDatos_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvDatos.EditingControlShowing
        ' Keeps the editor in the shared cellTextBox field, which attaches cellTextBox_KeyPress to
        ' it.
        cellTextBox = CType(e.Control, DataGridViewTextBoxEditingControl)
        If cellTextBox IsNot Nothing Then
            ' Percentage editors allow 6 characters, descripcion allows 255, and every other
            ' column allows 18.
            If (m_strCol.ToLower = dgvDatos.Columns.Item("iva_articulo").Name.ToLower Or m_strCol.ToLower = dgvDatos.Columns.Item("por_descuento").Name.ToLower) Then
                cellTextBox.MaxLength = 6
            ElseIf m_strCol.ToLower = dgvDatos.Columns.Item("descripcion").Name.ToLower Then
                cellTextBox.MaxLength = 255
            Else
                cellTextBox.MaxLength = 18
            End If
        End If
        ' Each edit restyles the cell being edited as bold violet 10-point text on the Info
        ' background.
        With e.CellStyle
            .Font = New Font(.Font.FontFamily, 10, FontStyle.Bold)
            .ForeColor = Color.DarkViolet
            .BackColor = SystemColors.Info
        End With
    End Sub

    Private Sub dgvDatos_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvDatos.Leave
        stbRegistroXdeY.Text = ""
    End Sub

    Private Sub dgvDatos_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDatos.RowEnter
        ' Kept current for dgvDatos_CellClick, which uses it as the row for the article button.
        m_intRow = e.RowIndex
    End Sub

    Private Sub dgvDatos_RowsRemoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles dgvDatos.RowsRemoved
        ' Totals are rebuilt from the remaining rows after any deletion.
        CalcularTotal()
    End Sub

    ''' <summary>
    ''' The value returned by PF or Entero replaces the typed character. Decimal columns go through
    ''' PF with the editor, and quantity columns go through Entero.
    ''' </summary>
    Private Sub cellTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cellTextBox.KeyPress
        With dgvDatos
            If (m_strCol.ToLower = .Columns.Item("val_cotizado").Name.ToLower) Or (m_strCol.ToLower = .Columns.Item("iva_articulo").Name.ToLower) Or (m_strCol.ToLower = .Columns.Item("por_descuento").Name.ToLower) Then
                e.KeyChar = PF(cellTextBox, e.KeyChar)
            ElseIf (m_strCol.ToLower = .Columns.Item("can_articulo").Name.ToLower) Or (m_strCol.ToLower = .Columns.Item("can_atendida").Name.ToLower) Then
                e.KeyChar = Entero((e.KeyChar), "")
            End If
        End With
    End Sub
    ''' <summary>
    ''' Cash payment fixes the payment-day field at "0" and locks it.
    ''' </summary>
    Private Sub rbtFormaPagoContado_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtFormaPagoContado.CheckedChanged
        If rbtFormaPagoContado.Checked Then
            txtDiaPago.Enabled = False
            txtDiaPago.Text = "0"
        End If
    End Sub

    ''' <summary>
    ''' Credit unlocks the payment-day field and clears it for the user to fill in.
    ''' </summary>
    Private Sub rbtFormaPagoCredito_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtFormaPagoCredito.CheckedChanged
        If rbtFormaPagoCredito.Checked Then
            txtDiaPago.Enabled = True
            txtDiaPago.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' The True flag is passed for the client and False for the elabora field. BuscarTercero then
    ''' resolves the identification typed or picked into the name box.
    ''' </summary>
    Private Sub btnSeleccionarCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCliente.Click
        With txtIdentificacionCliente
            Call SeleccionarTercero(.Text, True)
        End With
        Call BuscarTercero(txtIdentificacionCliente.Text, txtCliente)


    End Sub

    ''' <summary>
    ''' Typing an identification and leaving the field runs the same lookup as the button.
    ''' </summary>
    Private Sub txtIdentificacionCliente_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIdentificacionCliente.Leave
        Call BuscarTercero(txtIdentificacionCliente.Text, txtCliente)
    End Sub

    Private Sub btnSeleccionarVendedor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarVendedor.Click
        With txtIdentificacionElabora
            Call SeleccionarTercero(.Text, False)
        End With
        Call BuscarTercero(txtIdentificacionElabora.Text, txtElabora)
    End Sub

    Private Sub txtIdentificacionElabora_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIdentificacionElabora.Leave
        Call BuscarTercero(txtIdentificacionElabora.Text, txtElabora)
    End Sub

    ''' <summary>
    ''' Both date fields are written after the lookup, so they end up holding today's date as
    ''' dd/MM/yyyy.
    ''' </summary>
    Private Sub txtNumeroCotizacion_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNumeroCotizacion.Leave
        Call BuscarCotizacion(txtNumeroCotizacion.Text)
        mskFecha.Text = Format(Now, "dd/MM/yyyy")
        mskFechaVencimiento.Text = Format(Now, "dd/MM/yyyy")
    End Sub

    Private Sub btnSeleccionarCotizacion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCotizacion.Click
        With txtNumeroCotizacion
            Call SeleccionarCotizacion(.Text)
        End With
        Call BuscarCotizacion(txtNumeroCotizacion.Text)
        mskFecha.Text = Format(Now, "dd/MM/yyyy")
        mskFechaVencimiento.Text = Format(Now, "dd/MM/yyyy")
    End Sub

    ''' <summary>
    ''' Same sequence as the quotation button: pick, look up, then set both dates to today.
    ''' </summary>
    Private Sub btnSeleccionarFactura_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarFactura.Click
        With txtNumeroFactura
            Call SeleccionarFactura(.Text)
        End With
        Call BuscarFactura(txtNumeroFactura.Text)
        mskFecha.Text = Format(Now, "dd/MM/yyyy")
        mskFechaVencimiento.Text = Format(Now, "dd/MM/yyyy")
    End Sub

    ''' <summary>
    ''' Every control is first reset to the state shared by the quotation and invoice types, and
    ''' Limpiar_Objeto runs. The Select then adjusts the grid for the chosen index.
    ''' </summary>
    Private Sub cboTipoRemision_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTipoRemision.SelectedIndexChanged
        txtNumeroCotizacion.Enabled = False
        btnSeleccionarCotizacion.Enabled = False
        txtNumeroCotizacion.Text = ""
        txtNumeroFactura.Text = ""
        txtNumeroFactura.Enabled = False
        btnSeleccionarFactura.Enabled = False
        lblFechaVence.Visible = True
        mskFechaVencimiento.Visible = True
        grpFormaPago.Visible = True
        grpTiempoEntrega.Visible = True
        Call Limpiar_Objeto()

        With dgvDatos
            .Columns("can_atendida").HeaderText = "Atendido"
            .Columns("iva_articulo").ReadOnly = False
            .Columns("por_descuento").ReadOnly = False
            ' Adding rows is turned off before RowCount is set to 0, because a DataGridView that
            ' allows user rows rejects a RowCount below 1.
            .AllowUserToAddRows = False
            .RowCount = 0
            .Columns("btnSeleccionarArticulo").Visible = False
            .Columns("saldo").Visible = True
            .Columns("can_articulo").Visible = True
            .Columns("cod_articulo").ReadOnly = True
            .Columns("descripcion").ReadOnly = True
            Select Case cboTipoRemision.SelectedIndex
                ' Type 0 is free entry: article code and description become editable, the picker
                ' column appears, saldo and can_articulo are hidden, and due date, payment and
                ' delivery groups are hidden.
                Case 0
                    ' AllowUserToAddRows is always False at this point, so the row count is
                    ' cleared again before adding rows is re-enabled.
                    If .AllowUserToAddRows = False Then .RowCount = 0
                    .AllowUserToAddRows = True
                    .RowCount = 1
                    .Columns("btnSeleccionarArticulo").Visible = True
                    .Columns("saldo").Visible = False
                    .Columns("can_articulo").Visible = False
                    .Columns("cod_articulo").ReadOnly = False
                    .Columns("descripcion").ReadOnly = False
                    .Columns("iva_articulo").ReadOnly = False
                    .Columns("por_descuento").ReadOnly = False
                    .Columns("can_atendida").HeaderText = "can_articulo"
                    lblFechaVence.Visible = False
                    mskFechaVencimiento.Visible = False
                    grpFormaPago.Visible = False
                    grpTiempoEntrega.Visible = False
                ' Types 1 and 2 keep the read-only grid, with rows loaded from a quotation or an
                ' invoice. Only the matching number box and button are enabled.
                Case 1
                    txtNumeroCotizacion.Enabled = True
                    btnSeleccionarCotizacion.Enabled = True
                Case 2
                    txtNumeroFactura.Enabled = True
                    btnSeleccionarFactura.Enabled = True
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Leaving the invoice number runs the same lookup and date reset as the invoice button.
    ''' </summary>
    Private Sub txtNumeroFactura_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNumeroFactura.Leave
        Call BuscarFactura(txtNumeroFactura.Text)
        mskFecha.Text = Format(Now, "dd/MM/yyyy")
        mskFechaVencimiento.Text = Format(Now, "dd/MM/yyyy")
    End Sub

    Private Sub dgvDatos_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDatos.CellContentClick

    End Sub

    Private Sub stbRegistroXdeY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles stbRegistroXdeY.Click

    End Sub
End Class
#End Region
