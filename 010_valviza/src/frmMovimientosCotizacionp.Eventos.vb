' Event handlers for a quotation form: menu commands to find and print a quotation, line-item
' editing in the dgvDatos grid, payment-type radio buttons and client and preparer lookups.
' Editing a grid cell follows a fixed path. CellBeginEdit records the column name in m_strCol.
' EditingControlShowing captures the editor in cellTextBox, and its KeyPress filters typing by
' that column. CellEndEdit fills blank numeric cells with "0", validates the column named in
' m_strCol, recalculates the row with Calculos and finally calls EliminaFilavacia. m_intRow, kept
' current by RowEnter, tells the article-selection button which row to fill.
Imports SySObjects.BaseDeDatos
Imports SySObjects.Ventas
Imports SySObjects.Procedimientos
Imports SySObjects
Imports SySObjects.Formatos
Imports SySObjects.General
Imports SySObjects.Inventarios
Imports SySObjects.Contabilidad
Imports SySObjects.VariablesGlobales

Imports valviza.pg
Imports valviza.funciones
Imports valviza.mdlVariable
Imports valviza.Procedimientos

Imports System.Data.SqlClient


Partial Public Class frmMovimientosCotizacionp
    Inherits System.Windows.Forms.Form

#Region "Variables Locales"
#End Region

#Region "Procedimientos del Menu Principal"

    ''' <summary>
    ''' strNumpedi starts empty and is handed to SeleccionarCotizacion, and then the same variable
    ''' goes to BuscarCotizacion.
    ''' </summary>
    Private Sub tsmBuscarCotizacion_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmBuscarCotizacion.Click
        Dim strNumpedi As String = ""

        SeleccionarCotizacion(strNumpedi)

        Call BuscarCotizacion(strNumpedi)

        ' After the search, the header is reset: the date becomes today's date as dd/MM/yyyy, and
        ' the number, client and preparer boxes, including the Tags of the name boxes, are
        ' blanked.
        mskFecha.Text = Format(Now, "dd/MM/yyyy")
        txtNumeroCotizacion.Text = ""
        txtIdentificacionCliente.Text = ""
        txtCliente.Text = ""
        txtCliente.Tag = ""
        txtIdentificacionElabora.Text = ""
        txtElabora.Text = ""
        txtElabora.Tag = ""
    End Sub

    Private Sub tsmImprimir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmImprimir.Click
        Call Imprimir()
    End Sub

    ''' <summary>
    ''' The plain quotation menu entry and the print entry run the same Imprimir routine; only the
    ''' graphic entry uses a different print routine.
    ''' </summary>
    Private Sub tsmCotizacion_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmCotizacion.Click
        Call Imprimir()
    End Sub

    Private Sub tsmCotizacionGrafico_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmCotizacionGrafico.Click
        Call ImprimirCotizacionGrafico()
    End Sub

#End Region

#Region "Procedimientos del Datagrid"

    ''' <summary>
    ''' Remembers which column is being edited, because the end-edit, editor-showing and key-press
    ''' handlers all branch on m_strCol rather than on their own event arguments.
    ''' </summary>
    Private Sub dgvDatos_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs)
        On Error Resume Next
        ' Negative indices mean a header cell, which has no column name to record or row to
        ' colour.
        If e.ColumnIndex < 0 Then Exit Sub
        If e.RowIndex < 0 Then Exit Sub
        With dgvDatos
            m_strCol = .Columns(e.ColumnIndex).Name
            ColoreaCelda(e.RowIndex)
        End With
    End Sub

    ''' <summary>
    ''' Handles a click on the "..." button column, which picks an article for the row in m_intRow
    ''' and loads its data.
    ''' </summary>
    Private Sub dgvDatos_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        With dgvDatos
            If e.ColumnIndex = .Columns.Item("btnSeleccionarArticulo").Index Then
                ' When the tracked row is the last one, a row is added first so that there is
                ' always a row below. For example, with RowCount 3 and m_intRow 2, Add makes
                ' RowCount 4, and RowCount - 2 gives back row 2.
                If .RowCount = m_intRow + 1 Then
                    dgvDatos.Rows.Add()
                    If m_intRow > 0 Then m_intRow = .RowCount - 2
                    With .Rows(m_intRow)
                        .Cells("btnSeleccionarArticulo").Value = "..."
                    End With
                    .Rows(m_intRow).Selected = False
                    .Rows(m_intRow).Cells("cod_articulo").Selected = True
                    .CurrentCell = .Rows(m_intRow).Cells("cod_articulo")
                End If
                ' The current article code is passed to SeleccionarArticulo, then BuscarArticulo
                ' loads the article for the row and EliminaFilavacia checks the row by its
                ' cod_articulo cell.
                With .Rows(m_intRow).Cells("cod_articulo")
                    SeleccionarArticulo(.Value)
                    Call BuscarArticulo(m_intRow)
                    Call EliminaFilavacia(m_intRow, "cod_articulo", False)
                End With
            End If
        End With
    End Sub

    ''' <summary>
    ''' Blank numeric cells are set to "0" before any validation, so that f_Val and Calculos always
    ''' read a numeric string.
    ''' </summary>
    Private Sub dgvDatos_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        With dgvDatos
            If String.IsNullOrEmpty(.Rows.Item(e.RowIndex).Cells("iva_articulo").Value) Then
                .Rows.Item(e.RowIndex).Cells("iva_articulo").Value = "0"
            End If
            If String.IsNullOrEmpty(.Rows.Item(e.RowIndex).Cells("por_descuento").Value) Then
                .Rows.Item(e.RowIndex).Cells("por_descuento").Value = "0"
            End If
            If String.IsNullOrEmpty(.Rows.Item(e.RowIndex).Cells("val_cotizado").Value) Then
                .Rows.Item(e.RowIndex).Cells("val_cotizado").Value = "0"
            End If
            If String.IsNullOrEmpty(.Rows.Item(e.RowIndex).Cells("val_articulo").Value) Then
                .Rows.Item(e.RowIndex).Cells("val_articulo").Value = "0"
            End If
            If String.IsNullOrEmpty(.Rows.Item(e.RowIndex).Cells("can_articulo").Value) Then
                .Rows.Item(e.RowIndex).Cells("can_articulo").Value = "0"
            End If
            ' m_strCol was set in CellBeginEdit, so the branch follows the column where editing
            ' began.
            Select Case m_strCol.ToLower
                Case .Columns("cod_articulo").Name.ToLower
                    Call BuscarArticulo(e.RowIndex)
                Case .Columns("iva_articulo").Name.ToLower
                    ' Percentages above 100 are rejected. For example, entering 150 shows the
                    ' message, resets both the percentage and the iva amount to 0, recalculates
                    ' the row and exits before EliminaFilavacia.
                    If f_Val(.Rows(e.RowIndex).Cells("iva_articulo").Value) > 100 Then
                        MessageBox.Show("El porcentaje no puede ser superior al 100%.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        .Rows(e.RowIndex).Cells("iva_articulo").Value = 0
                        .Rows(e.RowIndex).Cells("iva").Value = 0
                        Call Calculos(e.RowIndex, True)
                        Exit Sub
                    End If
                    ' Setting cellTextBox to Nothing detaches its WithEvents KeyPress handler from
                    ' the finished editor before the row is recalculated.
                    cellTextBox = Nothing : Call Calculos(e.RowIndex, True)
                Case .Columns("por_descuento").Name.ToLower
                    If f_Val(.Rows(e.RowIndex).Cells("por_descuento").Value) > 100 Then
                        MessageBox.Show("El porcentaje no puede ser superior al 100%.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        .Rows(e.RowIndex).Cells("por_descuento").Value = 0
                        .Rows(e.RowIndex).Cells("descuento").Value = 0
                        Call Calculos(e.RowIndex, True)
                        Exit Sub
                    End If
                    cellTextBox = Nothing : Call Calculos(e.RowIndex, True)
                Case .Columns("val_cotizado").Name.ToLower
                    ' The quoted price is not allowed below val_articulo. For example, with
                    ' val_articulo 5000 an entry of 4000 is raised to 5000, and the row is then
                    ' recalculated with the corrected value.
                    If f_Val(.Rows(e.RowIndex).Cells("val_cotizado").Value) < f_Val(.Rows(e.RowIndex).Cells("val_articulo").Value) Then
                        MessageBox.Show("El valor cotizado no puede ser menor al valor del artículo.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        .Rows(e.RowIndex).Cells("val_cotizado").Value = f_Val(.Rows(e.RowIndex).Cells("val_articulo").Value)
                    End If
                    cellTextBox = Nothing : Call Calculos(e.RowIndex, True)
                Case .Columns("can_articulo").Name.ToLower
                    cellTextBox = Nothing : Call Calculos(e.RowIndex, True)
            End Select
            ' Runs after every branch except the rejected-percentage exits, passing the edited row
            ' and the cod_articulo column.
            Call EliminaFilavacia(e.RowIndex, "cod_articulo", False)
        End With
    End Sub

    ''' <summary>
    ''' Shows the 1-based position in the status bar. For example, current row index 2 in a grid of
    ''' 5 rows gives "Registro: 3 de 5".
    ''' </summary>
    Private Sub dgvDatos_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        stbRegistroXdeY.Text = "Registro: " & FormatNumber(dgvDatos.CurrentRow.Index + 1, 0) & " de " & _
        FormatNumber(dgvDatos.RowCount, 0)
    End Sub

    ''' <summary>
    ''' A cell left empty is given the value "0". New rows, read-only cells and the free-text
    ''' descripcion column are skipped, so a description may stay blank.
    ''' </summary>
    Private Sub dgvDatos_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs)
        With dgvDatos
            If .Rows(e.RowIndex).IsNewRow Then Exit Sub
            If .Rows(e.RowIndex).Cells(e.ColumnIndex).ReadOnly Then Exit Sub
            If .Columns(e.ColumnIndex).Name.ToLower = .Columns("descripcion").Name.ToLower Then Exit Sub
            If String.IsNullOrEmpty(e.FormattedValue) Then .Rows(e.RowIndex).Cells(e.ColumnIndex).Value = "0"
        End With
    End Sub

    ''' <summary>
    ''' Commits each change as soon as the cell becomes dirty instead of waiting for the user to
    ''' leave the cell. Any error from the commit is ignored by On Error Resume Next.
    ''' </summary>
    Private Sub dgvDatos_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        On Error Resume Next
        With dgvDatos
            If .IsCurrentCellDirty Then .CommitEdit(DataGridViewDataErrorContexts.Commit)
        End With
    End Sub

    ''' <summary>
    ''' Seeds a new row with the "..." button caption and "0" in every numeric and computed cell, so
    ''' that the calculations never meet an empty value on a fresh row.
    ''' </summary>
    Private Sub dgvDatos_DefaultValuesNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs)
        With e.Row
            .Cells("btnSeleccionarArticulo").Value = "..."
            .Cells("iva_articulo").Value = "0"
            .Cells("por_descuento").Value = "0"
            .Cells("val_cotizado").Value = "0"
            .Cells("val_articulo").Value = "0"
            .Cells("can_articulo").Value = "0"
            .Cells("iva").Value = "0"
            .Cells("descuento").Value = "0"
            .Cells("subtotal").Value = "0"
            .Cells("subtotaldescuento").Value = "0"
            .Cells("subtotaliva").Value = "0"
        End With
    End Sub

    ''' <summary>
    ''' The editor's length limit depends on the column in m_strCol: 6 characters for the two
    ''' percentage columns (for example "100.00"), 255 for the description and 18 for any other
    ''' column.
    ''' </summary>
    Private Sub dgvDatos_EditingControlShowing(sender As Object, e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs)
        cellTextBox = CType(e.Control, DataGridViewTextBoxEditingControl)
        If cellTextBox IsNot Nothing Then
            If m_strCol.ToLower = dgvDatos.Columns("iva_articulo").Name.ToLower _
                Or m_strCol.ToLower = dgvDatos.Columns("por_descuento").Name.ToLower Then
                cellTextBox.MaxLength = 6
            ElseIf m_strCol.ToLower = dgvDatos.Columns("descripcion").Name.ToLower Then
                cellTextBox.MaxLength = 255
            Else
                cellTextBox.MaxLength = 18
            End If
        End If

        ' Every cell being edited is shown in bold 10-point dark violet text on the Info system
        ' colour, so it stands out from the rest of the grid.
        With e.CellStyle
            .Font = New Font(.Font.FontFamily, 10, FontStyle.Bold)
            .ForeColor = Color.DarkViolet
            .BackColor = SystemColors.Info
        End With
    End Sub

    ''' <summary>
    ''' The record counter is only shown while the grid has focus, and CellEnter sets it again on
    ''' re-entry.
    ''' </summary>
    Private Sub dgvDatos_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        stbRegistroXdeY.Text = ""
    End Sub

    ''' <summary>
    ''' m_intRow is the row the article button acts on, so it must follow every row change.
    ''' </summary>
    Private Sub dgvDatos_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        m_intRow = e.RowIndex
    End Sub

    ''' <summary>
    ''' Deleting rows changes the quotation totals, so CalcularTotal recomputes them.
    ''' </summary>
    Private Sub dgvDatos_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs)
        Call CalcularTotal()
    End Sub

    ''' <summary>
    ''' Filters keystrokes in the grid editor. Assigning the result back to e.KeyChar replaces the
    ''' typed character.
    ''' </summary>
    Private Sub cellTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cellTextBox.KeyPress
        Select Case m_strCol.ToLower
            Case dgvDatos.Columns("val_cotizado").Name.ToLower, _
            dgvDatos.Columns("iva_articulo").Name.ToLower, _
            dgvDatos.Columns("por_descuento").Name.ToLower
                ' The quoted value and both percentage columns use PF, which also receives the
                ' editor and so can take its current text into account.
                e.KeyChar = PF(cellTextBox, e.KeyChar)
            Case dgvDatos.Columns("can_articulo").Name.ToLower
                ' Quantity accepts whole numbers only, through Entero.
                e.KeyChar = Entero(e.KeyChar, "")
        End Select
    End Sub

#End Region

#Region "Procedimientos de los Controles"

    ''' <summary>
    ''' Cash payment has no payment days, so the field is locked and forced to "0".
    ''' </summary>
    Private Sub rbtFormaPagoContado_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtFormaPagoContado.CheckedChanged
        If rbtFormaPagoContado.Checked = True Then
            txtDiaPago.Enabled = False
            txtDiaPago.Text = "0"
        End If
    End Sub

    ''' <summary>
    ''' Only re-enables the days field, so its value stays as it was left (for example "0" after a
    ''' cash selection) until the user edits it.
    ''' </summary>
    Private Sub rbtFormaPagoCredito_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtFormaPagoCredito.CheckedChanged
        If rbtFormaPagoCredito.Checked = True Then
            txtDiaPago.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The Boolean passed to SeleccionarTercero is True here and False for the preparer. Afterwards
    ''' BuscarTercero fills the name box from whatever identification the text box holds.
    ''' </summary>
    Private Sub btnSeleccionarCliente_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSeleccionarCliente.Click
        With txtIdentificacionCliente
            SeleccionarTercero(.Text, True)
        End With
        Call BuscarTercero(txtIdentificacionCliente.Text, txtCliente)
    End Sub

    ''' <summary>
    ''' Typing an identification by hand runs the same lookup when focus leaves the box, so both
    ''' input paths fill txtCliente.
    ''' </summary>
    Private Sub txtIdentificacionCliente_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIdentificacionCliente.Leave
        Call BuscarTercero(txtIdentificacionCliente.Text, txtCliente)
    End Sub

    ''' <summary>
    ''' Same pattern as the client button, but it passes False and fills txtElabora.
    ''' </summary>
    Private Sub btnSeleccionarVendedor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSeleccionarVendedor.Click
        With txtIdentificacionElabora
            SeleccionarTercero(.Text, False)
        End With
        Call BuscarTercero(txtIdentificacionElabora.Text, txtElabora)
    End Sub

    Private Sub txtIdentificacionElabora_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIdentificacionElabora.Leave
        Call BuscarTercero(txtIdentificacionElabora.Text, txtElabora)
    End Sub

#End Region

#Region "Procedimientos Actualizados"

    Private Sub dgvDatos_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    ''' <summary>
    ''' Wired to dgvDatos.CellBeginEdit. The grid raises this before EditingControlShowing and
    ''' CellEndEdit, which both rely on the m_strCol value set here.
    ''' </summary>
    Private Sub dgvDatos_CellBeginEdit1(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgvDatos.CellBeginEdit
        On Error Resume Next
        If e.ColumnIndex < 0 Then Exit Sub
        If e.RowIndex < 0 Then Exit Sub
        With dgvDatos
            m_strCol = .Columns(e.ColumnIndex).Name
            ColoreaCelda(e.RowIndex)
        End With
    End Sub

    ''' <summary>
    ''' Wired to dgvDatos.CellClick, with the same row-adding and article-loading steps as
    ''' dgvDatos_CellClick.
    ''' </summary>
    Private Sub dgvDatos_CellClick1(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDatos.CellClick
        With dgvDatos
            If e.ColumnIndex = .Columns.Item("btnSeleccionarArticulo").Index Then
                If .RowCount = m_intRow + 1 Then
                    dgvDatos.Rows.Add()
                    If m_intRow > 0 Then m_intRow = .RowCount - 2
                    With .Rows(m_intRow)
                        .Cells("btnSeleccionarArticulo").Value = "..."
                    End With
                    .Rows(m_intRow).Selected = False
                    .Rows(m_intRow).Cells("cod_articulo").Selected = True
                    .CurrentCell = .Rows(m_intRow).Cells("cod_articulo")
                End If
                ' The article is chosen and loaded for m_intRow, which, as traced above, is the
                ' same index the row had before any row was added.
                With .Rows(m_intRow).Cells("cod_articulo")
                    SeleccionarArticulo(.Value)
                    Call BuscarArticulo(m_intRow)
                    Call EliminaFilavacia(m_intRow, "cod_articulo", False)
                End With
            End If
        End With
    End Sub

    Private Sub dgvDatos_CellContentClick_1(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDatos.CellContentClick

    End Sub

    ''' <summary>
    ''' Wired to dgvDatos.CellEndEdit. Compared with dgvDatos_CellEndEdit, it also defaults
    ''' costo_articulo, existencias and con_devolutivo to "0", and it checks the quoted value
    ''' against costo_articulo.
    ''' </summary>
    Private Sub dgvDatos_CellEndEdit1(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDatos.CellEndEdit
        With dgvDatos
            If String.IsNullOrEmpty(.Rows.Item(e.RowIndex).Cells("iva_articulo").Value) Then
                .Rows.Item(e.RowIndex).Cells("iva_articulo").Value = "0"
            End If
            If String.IsNullOrEmpty(.Rows.Item(e.RowIndex).Cells("por_descuento").Value) Then
                .Rows.Item(e.RowIndex).Cells("por_descuento").Value = "0"
            End If
            If String.IsNullOrEmpty(.Rows.Item(e.RowIndex).Cells("val_cotizado").Value) Then
                .Rows.Item(e.RowIndex).Cells("val_cotizado").Value = "0"
            End If
            If String.IsNullOrEmpty(.Rows.Item(e.RowIndex).Cells("costo_articulo").Value) Then
                .Rows.Item(e.RowIndex).Cells("costo_articulo").Value = "0"
            End If
            If String.IsNullOrEmpty(.Rows.Item(e.RowIndex).Cells("can_articulo").Value) Then
                .Rows.Item(e.RowIndex).Cells("can_articulo").Value = "0"
            End If
            If String.IsNullOrEmpty(.Rows.Item(e.RowIndex).Cells("existencias").Value) Then
                .Rows.Item(e.RowIndex).Cells("existencias").Value = "0"
            End If
            If String.IsNullOrEmpty(.Rows.Item(e.RowIndex).Cells("val_articulo").Value) Then
                .Rows.Item(e.RowIndex).Cells("val_articulo").Value = "0"
            End If
            If String.IsNullOrEmpty(.Rows.Item(e.RowIndex).Cells("con_devolutivo").Value) Then
                .Rows.Item(e.RowIndex).Cells("con_devolutivo").Value = "0"
            End If
            ' The branch is chosen by the column recorded at begin-edit, so editing a column not
            ' listed here only gets the blank-to-zero defaults and EliminaFilavacia.
            Select Case m_strCol.ToLower
                Case .Columns("cod_articulo").Name.ToLower
                    Call BuscarArticulo(e.RowIndex)
                Case .Columns("iva_articulo").Name.ToLower
                    ' Above 100% both the percentage and its derived amount go back to 0, the row is
                    ' recalculated and the handler exits, so EliminaFilavacia does not run for this edit.
                    If f_Val(.Rows(e.RowIndex).Cells("iva_articulo").Value) > 100 Then
                        MessageBox.Show("El porcentaje no puede ser superior al 100%.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        .Rows(e.RowIndex).Cells("iva_articulo").Value = 0
                        .Rows(e.RowIndex).Cells("iva").Value = 0
                        Call Calculos(e.RowIndex, True)
                        Exit Sub
                    End If
                    cellTextBox = Nothing : Call Calculos(e.RowIndex, True)
                ' Same rule as for iva_articulo: above 100 both por_descuento and the descuento
                ' amount are reset to 0, and the handler exits after recalculating.
                Case .Columns("por_descuento").Name.ToLower
                    If f_Val(.Rows(e.RowIndex).Cells("por_descuento").Value) > 100 Then
                        MessageBox.Show("El porcentaje no puede ser superior al 100%.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        .Rows(e.RowIndex).Cells("por_descuento").Value = 0
                        .Rows(e.RowIndex).Cells("descuento").Value = 0
                        Call Calculos(e.RowIndex, True)
                        Exit Sub
                    End If
                    cellTextBox = Nothing : Call Calculos(e.RowIndex, True)
                Case .Columns("val_cotizado").Name.ToLower
                    ' The minimum price here is the article cost. For example, with costo_articulo
                    ' 3200 an entry of 3000 is raised to 3200 before recalculation.
                    If f_Val(.Rows(e.RowIndex).Cells("val_cotizado").Value) < f_Val(.Rows(e.RowIndex).Cells("costo_articulo").Value) Then
                        MessageBox.Show("El valor unitario no puede ser menor al valor del artículo.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        .Rows(e.RowIndex).Cells("val_cotizado").Value = f_Val(.Rows(e.RowIndex).Cells("costo_articulo").Value)
                    End If
                    cellTextBox = Nothing : Call Calculos(e.RowIndex, True)
                Case .Columns("can_articulo").Name.ToLower
                    If g_strDescargarInventario.ToUpper = "S" Then
                        If .Rows(e.RowIndex).Cells("con_devolutivo").Value <> "S" Then
                        End If
                    End If
                    ' Changing the quantity recalculates the row through Calculos.
                    cellTextBox = Nothing : Call Calculos(e.RowIndex, True)
            End Select
            ' Every edit that does not exit early ends by passing the row to EliminaFilavacia with
            ' the cod_articulo column.
            Call EliminaFilavacia(e.RowIndex, "cod_articulo", False)
        End With
    End Sub

#End Region

End Class
