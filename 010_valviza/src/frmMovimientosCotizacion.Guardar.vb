' Validates, saves and handles the menus for a quotation entry form that keeps a header in
' alm_cotizacion_encabezado and its item rows in alm_cotizacion_detalle. The Guardar handler runs
' f_blnDatosCorrectos, asks the user to confirm and then calls GuardarRegistro. GuardarRegistro
' writes the header and detail rows inside one transaction, g_Tran, on the shared connection cn.
' The m_blnEditando flag is set by the Nuevo and Modificar handlers and decides between inserting
' a new numbered quotation and rewriting an existing one. The grid handlers share m_strCol,
' m_intRow and cellTextBox: the column and row are recorded when editing begins, and CellEndEdit
' uses them to fill blanks, enforce limits and recalculate the row.
Imports FirebirdSql.Data.FirebirdClient

Partial Public Class frmMovimientosCotizacion
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks the form in a fixed order and stops at the first problem, showing a message and
    ''' moving focus to the control to correct. It returns True only when every check passes,
    ''' including a nonzero quantity on each item row.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean

        ' Starting from False means every early exit reports failure, including the Exit Function
        ' inside the quantity loop.
        f_blnDatosCorrectos = False
        ' A cash sale forces the payment-days box to "0" before any check runs.
        If rbtFormaPagoContado.Checked Then txtDiaPago.Text = "0"

        ' An invalid date takes this empty branch, so no later check runs and the function returns
        ' False without a message of its own.
        If Not Procedimientos.f_blnFechaCorrecta(Me.mskFecha, True) Then

        ElseIf txtVigencia.Text = "" Then
            MessageBox.Show("Debe ingresar la vigencia.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtVigencia.Focus()
        ElseIf txtCliente.Text = "" Then
            MessageBox.Show("Debe ingresar el cliente.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtIdentificacionCliente.Focus()
        ElseIf txtElabora.Text = "" Then
            MessageBox.Show("Debe ingresar el vendedor.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtIdentificacionElabora.Focus()
        ElseIf rbtFormaPagoCredito.Checked And txtDiaPago.Text = "" Then
            MessageBox.Show("Debe ingresar los días para el crédito.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtDiaPago.Focus()
        ElseIf dgvDatos.RowCount = 1 Then
            MessageBox.Show("Debe ingresar por lo menos un artículo a cotizar.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
            dgvDatos.Focus()
            dgvDatos.Rows(0).Cells("cod_articulo").Selected = True
            dgvDatos.CurrentCell = dgvDatos.Rows(0).Cells("cod_articulo")
        Else
            With dgvDatos
                ' The loop stops at RowCount - 2 to skip the trailing new-entry row. A quantity
                ' that f_Val reads as 0, such as the "0" that new rows start with, rejects the
                ' whole quotation and selects that cell.
                For I As Integer = 0 To .RowCount - 2
                    If f_Val(.Rows(I).Cells("can_articulo").Value) = 0 Then
                        MessageBox.Show("Debe ingresar la can_articulo del articulo.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        dgvDatos.Focus()
                        .Rows(I).Cells("can_articulo").Selected = True
                        .CurrentCell = .Rows(I).Cells("can_articulo")
                        Exit Function
                    End If
                Next
            End With

            Return True
        End If
    End Function

    ''' <summary>
    ''' Runs the whole save in one transaction. A new quotation reserves the next number, inserts
    ''' the header and bumps the counter. An edited one updates its header and deletes its old
    ''' detail rows. In both cases the loop then inserts one detail row for each filled grid row.
    ''' Any failure rolls back and rethrows to the caller.
    ''' </summary>
    Private Sub GuardarRegistro()
        Dim l_strSQL As String = ""
        Dim I As Integer = 0

        ' g_Tran is passed to every SqlS call, so all the statements commit or roll back together.
        g_Tran = cn.BeginTransaction
        Try

        If Not m_blnEditando Then
            ' The number comes from f_strMaximoMas1, called within the transaction. It is written
            ' into txtNumeroCotizacion so the header, the detail rows and later edits all use the
            ' same key.
            txtNumeroCotizacion.Text = SqlS.f_strMaximoMas1("alm_configuracion", "num_cotizacion", cn, g_Tran)

            ' Text values are quoted with their single quotes doubled. for_pago is "C" for a cash
            ' sale and "R" otherwise, and est_cotizacion starts as "S".
            l_strSQL = "INSERT INTO alm_cotizacion_encabezado(" &
                "num_cotizacion, fec_cotizacion, vig_cotizacion, " &
                "cod_ter_cliente, cod_ter_vendedor, " &
                "for_pago, dia_credito, tie_entrega, " &
                "det_cotizacion, " &
                "ide_usuario, obs_tiempo_entrega, " &
                "est_cotizacion) " &
            "VALUES('" & txtNumeroCotizacion.Text.Replace("'", "''") & "','" & f_dtmFecha(mskFecha, False) & "','" & txtVigencia.Text.Replace("'", "''") & "','" &
                        Convert.ToString(txtCliente.Tag).Replace("'", "''") & "','" & Convert.ToString(txtElabora.Tag).Replace("'", "''") & "','" &
                        If(Me.rbtFormaPagoContado.Checked, "C", "R") & "','" & txtDiaPago.Text.Replace("'", "''") & "','" & txtDiaEntrega.Text.Replace("'", "''") & "','" &
                        txtObservacion.Text.Replace("'", "''") & "','" &
                        g_intIdeUsuario & "','" & txtObservacionTiempoEntrega.Text.Replace("'", "''") & "','" &
                        "S" & "')"
            SqlS.f_intSQL(l_strSQL, cn, g_Tran)
            ' Incrementing the counter in the same transaction keeps it in step with the number
            ' just used, and a rollback undoes both.
            l_strSQL = "UPDATE alm_configuracion SET " &
                            "num_cotizacion = " & "num_cotizacion + 1"
            SqlS.f_intSQL(l_strSQL, cn, g_Tran)

        Else
            ' The header row is found by the number shown in txtNumeroCotizacion. ide_usuario and
            ' est_cotizacion are left unchanged when editing.
            l_strSQL = "UPDATE alm_cotizacion_encabezado SET " &
                            "fec_cotizacion ='" & f_dtmFecha(mskFecha, False) & "'," &
                            "vig_cotizacion ='" & txtVigencia.Text.Replace("'", "''") & "'," &
                            "cod_ter_cliente ='" & Convert.ToString(txtCliente.Tag).Replace("'", "''") & "'," &
                            "cod_ter_vendedor='" & Convert.ToString(txtElabora.Tag).Replace("'", "''") & "'," &
                            "for_pago='" & If(Me.rbtFormaPagoContado.Checked, "C", "R") & "'," &
                            "dia_credito='" & txtDiaPago.Text.Replace("'", "''") & "'," &
                            "tie_entrega='" & txtDiaEntrega.Text.Replace("'", "''") & "'," &
                            "det_cotizacion='" & txtObservacion.Text.Replace("'", "''") & "'," &
                            "obs_tiempo_entrega='" & txtObservacionTiempoEntrega.Text.Replace("'", "''") & "' " &
                        "WHERE num_cotizacion ='" & txtNumeroCotizacion.Text.Replace("'", "''") & "'"
            SqlS.f_intSQL(l_strSQL, cn, g_Tran)

            If m_blnEditando Then
                ' The old detail rows are deleted so that the loop below can reinsert the grid as
                ' it now stands, which also drops items removed from the grid.
                l_strSQL = "DELETE FROM alm_cotizacion_detalle WHERE " &
                            "num_cotizacion ='" & txtNumeroCotizacion.Text.Replace("'", "''") & "'"
                SqlS.f_intSQL(l_strSQL, cn, g_Tran)
            End If
        End If

        ' Runs for both new and edited quotations.
        With dgvDatos
            pgb.Maximum = .RowCount
            pgb.Value = 0
            For I = 0 To .RowCount - 1
                ' A row is saved only when it is not the new-entry row and has a non-blank
                ' nom_articulo. Rows without an article name are skipped with no message.
                If Not .Rows(I).IsNewRow _
                    AndAlso .Rows(I).Cells("nom_articulo").Value IsNot Nothing AndAlso .Rows(I).Cells("nom_articulo").Value <> "" Then
                    ' val_articulo receives the quoted price from val_cotizado, and des_articulo
                    ' receives the discount percentage from por_descuento. The numeric cells pass
                    ' through pg.f_Str before quoting.
                    l_strSQL = "INSERT INTO alm_cotizacion_detalle(num_cotizacion, cod_Articulo, " &
                                    "can_articulo, val_articulo, iva_articulo, des_articulo, descripcion) " &
                            "VALUES('" & txtNumeroCotizacion.Text.Replace("'", "''") & "','" & Convert.ToString(.Rows(I).Cells("cod_articulo").Value).Replace("'", "''") & "','" &
                                    Convert.ToString(.Rows(I).Cells("can_articulo").Value).Replace("'", "''") & "','" & Convert.ToString(pg.f_Str(.Rows(I).Cells("val_cotizado").Value)).Replace("'", "''") & "','" &
                                    Convert.ToString(pg.f_Str(.Rows(I).Cells("iva_articulo").Value)).Replace("'", "''") & "','" & Convert.ToString(pg.f_Str(.Rows(I).Cells("por_descuento").Value)).Replace("'", "''") & "','" &
                                    Convert.ToString(.Rows(I).Cells("descripcion").Value).Replace("'", "''") & "')"
                    SqlS.f_intSQL(l_strSQL, cn, g_Tran)
                End If
                ' The bar advances once per row and is reset to 0 after the loop.
                pgb.Value = I
            Next
            pgb.Value = 0
        End With

        g_Tran.Commit()
        Catch
            ' Rollback undoes the header, counter and detail changes. Throw then passes the
            ' original exception up to tsmGuardar_Click, which displays it.
            g_Tran.Rollback()
            pgb.Value = 0
            Throw
        End Try

        ' Reached only after Commit succeeds. ActDesMenus is then called with "C", the same code
        ' the Cancelar path in tsmCerrar_Click uses.
        MessageBox.Show("Información almacenadas con éxito.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        ActDesMenus("C")

    End Sub

    ''' <summary>
    ''' Acts only with insert permission. It clears edit mode so GuardarRegistro inserts, sets the
    ''' date to today as dd/MM/yyyy, and relabels the close item and button as Cancelar.
    ''' </summary>
    Private Sub tsmNuevo_Click(sender As Object, e As EventArgs) _
    Handles tsmNuevo.Click

        If f_ActBarra(SqlS.f_Permiso("Insertar", mdlVariable.COTIZACION, g_strConexion), Me.tsmRegistro).PermisoInsert Then

            m_blnEditando = False
            Me.mskFecha.Text = Format(Now, "dd/MM/yyyy")
            ActDesMenus("N")

            Me.tsmCerrar.Text = "Cancelar"
            ts.Items("tsbcerrar").Text = "Cancelar"
            ts.Items("tsbcerrar").Image = mdisysfacturacion.img.Images("prohibido")

            Me.mskFecha.Focus()
            ' Without select permission, the form is disposed right after entering new mode.
            If Not f_ActBarra(SqlS.f_Permiso("Seleccionar", mdlVariable.COTIZACION, g_strConexion), Me.tsmRegistro).PermisoSelect Then
                Me.Dispose()
            End If

        End If

    End Sub

    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        mdisysfacturacion.Close()
    End Sub

    ''' <summary>
    ''' A disabled Nuevo item is taken as the sign that a new or edit session is open. In that case
    ''' the handler returns the menus to the "C" state and restores the Cerrar caption and icon;
    ''' otherwise it closes the form.
    ''' </summary>
    Private Sub tsmCerrar_Click(sender As Object, e As EventArgs) _
    Handles tsmCerrar.Click
        If Not tsmNuevo.Enabled Then
            ActDesMenus("C")

            tsmCerrar.Text = "Cerrar"
            ts.Items("tsbcerrar").Text = "Cerrar"
            ts.Items("tsbcerrar").Image = mdisysfacturacion.img.Images("cerrar")
        Else
            Me.Close()
        End If
    End Sub

    Private Sub tsmGuardar_Click(sender As Object, e As EventArgs) _
    Handles tsmGuardar.Click
        ' Nothing is saved unless validation passes and the user answers Yes. On a save error the
        ' handler exits before ActDesMenus("G"), so the menus stay in editing mode and the user
        ' can retry.
        If f_blnDatosCorrectos() Then
            If MsgBox("Desea guardar los cambios realizados?.",
                      MsgBoxStyle.YesNo Or MsgBoxStyle.Information, My.Application.Info.ProductName) = MsgBoxResult.No Then
                Exit Sub
            End If
            Try
                GuardarRegistro()
            Catch ex As Exception
                MessageBox.Show(ex.Message, g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try

            ActDesMenus("G")

            tsmCerrar.Text = "Cerrar"
            ts.Items("tsbcerrar").Text = "Cerrar"
            ts.Items("tsbcerrar").Image = mdisysfacturacion.img.Images("cerrar")

            If Not f_ActBarra(SqlS.f_Permiso("Seleccionar", mdlVariable.COTIZACION, g_strConexion), Me.tsmRegistro).PermisoSelect Then
                Me.Close()
            End If

        End If
    End Sub

    ''' <summary>
    ''' With update permission, sets m_blnEditando so the next save updates the existing header and
    ''' replaces its detail rows.
    ''' </summary>
    Private Sub tsmModificar_Click(sender As Object, e As EventArgs) _
    Handles tsmModificar.Click

        If f_ActBarra(SqlS.f_Permiso("Actualizar", mdlVariable.COTIZACION, g_strConexion), Me.tsmRegistro).PermisoUpdate Then

            m_blnEditando = True
            ActDesMenus("M")

            tsmCerrar.Text = "Cancelar"
            ts.Items("tsbcerrar").Text = "Cancelar"

            Dim l_strerror As String = ""

            f_blnError(l_strerror)

        End If

    End Sub

    Private Sub tsmBuscar_Click(sender As Object, e As EventArgs) _
    Handles tsmBuscar.Click

        Dim l_strArticulo As String
        If f_ActBarra(SqlS.f_Permiso("Seleccionar", mdlVariable.COTIZACION, g_strConexion), Me.tsmRegistro).PermisoSelect Then
            ' A cancelled input box returns an empty string, which is passed to BuscarCotizacion
            ' as it is.
            l_strArticulo = InputBox("Ingrese el número de la cotización.", "Cotización")
            BuscarCotizacion(l_strArticulo)
            ActDesMenus("B")

            If Not f_ActBarra(SqlS.f_Permiso("Seleccionar", mdlVariable.COTIZACION, g_strConexion), Me.tsmRegistro).PermisoSelect Then
                Me.Close()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Loads the chosen quotation through BuscarCotizacion. It then blanks the number, the client
    ''' and seller names with their Tag codes, and sets the date to today, while the other loaded
    ''' values stay.
    ''' </summary>
    Private Sub tsmBuscarCotizacion_Click(sender As Object, e As EventArgs) _
    Handles tsmBuscarCotizacion.Click
        Dim l_strArtCodigo As String = ""
        Procedimientos.SeleccionarCotizacion(l_strArtCodigo)
        BuscarCotizacion(l_strArtCodigo)
        Me.mskFecha.Text = Format(Now, "dd/MM/yyyy")
        Me.txtNumeroCotizacion.Text = ""
        Me.txtIdentificacionCliente.Text = ""
        Me.txtCliente.Text = ""
        Me.txtCliente.Tag = ""
        Me.txtIdentificacionElabora.Text = ""
        Me.txtElabora.Text = ""
        Me.txtElabora.Tag = ""

    End Sub

    Private Sub tsmImprimir_Click(sender As Object, e As EventArgs) _
    Handles tsmImprimir.Click
        Imprimir()
    End Sub

    Private Sub tsmCotizacion_Click(sender As Object, e As EventArgs) _
    Handles tsmCotizacion.Click
        Imprimir()
    End Sub

    Private Sub tsmCotizacionGrafico_Click(sender As Object, e As EventArgs) _
    Handles tsmCotizacionGrafico.Click
        ImprimirCotizacionGrafico()
    End Sub

    ''' <summary>
    ''' Stores the edited column's name in m_strCol, which CellEndEdit and EditingControlShowing
    ''' branch on. Indexes below 0 are ignored, and On Error Resume Next skips any error raised
    ''' while colouring the row.
    ''' </summary>
    Private Sub dgvDatos_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) _
    Handles dgvDatos.CellBeginEdit

        On Error Resume Next

        If e.ColumnIndex < 0 Then Exit Sub
        If e.RowIndex < 0 Then Exit Sub

        With dgvDatos
            m_strCol = .Columns(e.ColumnIndex).Name
            ColoreaCelda(e.RowIndex)
        End With

    End Sub

    Private Sub dgvDatos_CellClick(sender As Object, e As DataGridViewCellEventArgs) _
    Handles dgvDatos.CellClick
        With Me.dgvDatos
            ' Only clicks on the article-selection button column are handled.
            If e.ColumnIndex = .Columns("btnSeleccionarArticulo").Index Then
                ' When the current row m_intRow is the last row, a row is added first. Unless
                ' m_intRow is 0, it is then set to RowCount - 2. For example, with rows 0 to 2 and
                ' m_intRow 2, the add makes RowCount 4 and m_intRow stays 2.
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

                With .Rows(m_intRow).Cells("cod_articulo")
                    ' The current code is passed to SeleccionarArticulo, and the variable's value
                    ' after the call is written back. BuscarArticulo then fills the row, and
                    ' EliminaFilavacia runs on it.
                    Dim l_strArtCodigo As String = .Value
                    Procedimientos.SeleccionarArticulo(l_strArtCodigo)
                    .Value = l_strArtCodigo
                End With

                BuscarArticulo(m_intRow)
                EliminaFilavacia(m_intRow, "cod_articulo", False)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Blank numeric cells in the row become "0" first, so the f_Val comparisons and Calculos below
    ''' work on numbers. The branch is chosen by m_strCol, the column recorded at CellBeginEdit, not
    ''' by e.ColumnIndex.
    ''' </summary>
    Private Sub dgvDatos_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) _
    Handles dgvDatos.CellEndEdit

        With Me.dgvDatos
            If String.IsNullOrEmpty(.Rows(e.RowIndex).Cells("iva_articulo").Value) Then .Rows(e.RowIndex).Cells("iva_articulo").Value = "0"
            If String.IsNullOrEmpty(.Rows(e.RowIndex).Cells("por_descuento").Value) Then .Rows(e.RowIndex).Cells("por_descuento").Value = "0"
            If String.IsNullOrEmpty(.Rows(e.RowIndex).Cells("val_cotizado").Value) Then .Rows(e.RowIndex).Cells("val_cotizado").Value = "0"
            If String.IsNullOrEmpty(.Rows(e.RowIndex).Cells("val_articulo").Value) Then .Rows(e.RowIndex).Cells("val_articulo").Value = "0"
            If String.IsNullOrEmpty(.Rows(e.RowIndex).Cells("can_articulo").Value) Then .Rows(e.RowIndex).Cells("can_articulo").Value = "0"
            If m_strCol.ToLower = .Columns("cod_articulo").Name.ToLower Then
                BuscarArticulo(e.RowIndex)
            ElseIf m_strCol.ToLower = .Columns("iva_articulo").Name.ToLower Then
                ' Above 100% both the percentage and its amount are reset to 0 and the row is
                ' recalculated. The handler then returns before EliminaFilavacia.
                If f_Val(.Rows(e.RowIndex).Cells("iva_articulo").Value) > 100 Then
                    MessageBox.Show("El porcentaje no puede ser superior al 100%.",
                                      g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    .Rows(e.RowIndex).Cells("iva_articulo").Value = 0
                    .Rows(e.RowIndex).Cells("iva").Value = 0
                    Calculos(e.RowIndex, True)
                    Exit Sub
                End If
                ' cellTextBox is cleared once editing ends; EditingControlShowing sets it again
                ' for the next edit.
                cellTextBox = Nothing
                Calculos(e.RowIndex, True)

            ElseIf m_strCol.ToLower = .Columns("por_descuento").Name.ToLower Then
                ' Applies the same over-100% rule as the tax percentage, resetting the discount
                ' and its amount and returning early.
                If f_Val(.Rows(e.RowIndex).Cells("por_descuento").Value) > 100 Then
                    MessageBox.Show("El porcentaje no puede ser superior al 100%.",
                                      g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    .Rows(e.RowIndex).Cells("por_descuento").Value = 0
                    .Rows(e.RowIndex).Cells("descuento").Value = 0
                    Calculos(e.RowIndex, True)
                    Exit Sub
                End If
                cellTextBox = Nothing
                Calculos(e.RowIndex, True)

            ElseIf m_strCol.ToLower = .Columns("val_cotizado").Name.ToLower Then
                ' A quoted price below the article price is raised to the article price. For
                ' example, val_articulo 1000 and val_cotizado 900 gives 1000, and the row is still
                ' recalculated.
                If f_Val(.Rows(e.RowIndex).Cells("val_cotizado").Value) < f_Val(.Rows(e.RowIndex).Cells("val_articulo").Value) Then
                    MessageBox.Show("El valor cotizado no puede ser menor al valor del artículo.",
                                      g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    .Rows(e.RowIndex).Cells("val_cotizado").Value = f_Val(.Rows(e.RowIndex).Cells("val_articulo").Value)
                End If
                cellTextBox = Nothing
                Calculos(e.RowIndex, True)

            ElseIf m_strCol.ToLower = .Columns("can_articulo").Name.ToLower Then
                cellTextBox = Nothing
                Calculos(e.RowIndex, True)
            End If
            ' Reached for every column except the over-100% percentage cases, which return
            ' earlier.
            EliminaFilavacia(e.RowIndex, "cod_articulo", False)
        End With

    End Sub

    Private Sub dgvDatos_CellEnter(sender As Object, e As DataGridViewCellEventArgs) _
    Handles dgvDatos.CellEnter
        ' Shows the 1-based row position against RowCount, which counts the new-entry row. For
        ' example, the third of three items shows "Registro: 3 de 4".
        stbRegistroXdeY.Text = "Registro: " & FormatNumber(Me.dgvDatos.CurrentRow.Index + 1, 0) &
            " de " & FormatNumber(Me.dgvDatos.RowCount, 0)
    End Sub

    ''' <summary>
    ''' A cleared cell is set to "0" unless it is in the new row, is read-only or is in the
    ''' descripcion column, so numeric cells do not keep an empty value after validation.
    ''' </summary>
    Private Sub dgvDatos_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) _
    Handles dgvDatos.CellValidating
        With Me.dgvDatos
            If .Rows(e.RowIndex).IsNewRow Then Exit Sub
            If .Rows(e.RowIndex).Cells(e.ColumnIndex).ReadOnly Then Exit Sub
            If .Columns(e.ColumnIndex).Name.ToLower = .Columns("descripcion").Name.ToLower Then Exit Sub
            If String.IsNullOrEmpty(e.FormattedValue) Then .Rows(e.RowIndex).Cells(e.ColumnIndex).Value = "0"
        End With

    End Sub

    ''' <summary>
    ''' Commits each change as soon as the cell becomes dirty, instead of waiting for it to lose
    ''' focus. Any error from the commit is ignored.
    ''' </summary>
    Private Sub dgvDatos_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) _
    Handles dgvDatos.CurrentCellDirtyStateChanged
        On Error Resume Next

        With dgvDatos
            If .IsCurrentCellDirty Then
                .CommitEdit(DataGridViewDataErrorContexts.Commit)
            End If
        End With
    End Sub

    ''' <summary>
    ''' New rows start with "..." on the selection button and "0" in every numeric column, so the
    ''' quantity check and Calculos always find a number in untouched rows.
    ''' </summary>
    Private Sub dgvDatos_DefaultValuesNeeded(sender As Object, e As DataGridViewRowEventArgs) _
    Handles dgvDatos.DefaultValuesNeeded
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

    Private Sub dgvDatos_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) _
    Handles dgvDatos.EditingControlShowing
        ' Limits input length by column: 6 characters for the two percentage columns, 255 for
        ' descripcion and 18 for the rest. The editor is then shown bold and violet on the info
        ' colour.
        cellTextBox = CType(e.Control, DataGridViewTextBoxEditingControl)

        If cellTextBox IsNot Nothing Then
            If m_strCol.ToLower = dgvDatos.Columns("iva_articulo").Name.ToLower Or
                m_strCol.ToLower = dgvDatos.Columns("por_descuento").Name.ToLower Then
                cellTextBox.MaxLength = 6
            ElseIf m_strCol.ToLower = dgvDatos.Columns("descripcion").Name.ToLower Then
                cellTextBox.MaxLength = 255
            Else
                cellTextBox.MaxLength = 18
            End If
        End If

        With e.CellStyle
            .Font = New Font(.Font.FontFamily, 10, FontStyle.Bold)
            .ForeColor = Color.DarkViolet
            .BackColor = SystemColors.Info
        End With
    End Sub

    Private Sub dgvDatos_Leave(sender As Object, e As EventArgs) _
      Handles dgvDatos.Leave
        stbRegistroXdeY.Text = ""
    End Sub

    Private Sub dgvDatos_RowEnter(sender As Object, e As DataGridViewCellEventArgs) _
    Handles dgvDatos.RowEnter
        ' m_intRow holds the row entered last, and the article button uses it to decide which row
        ' to fill.
        m_intRow = e.RowIndex
    End Sub

    Private Sub dgvDatos_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) _
    Handles dgvDatos.RowsRemoved
        ' Totals are recalculated each time rows are removed from the grid.
        CalcularTotal()
    End Sub

End Class
