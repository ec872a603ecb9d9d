' Handles the events of the article and service entry form: accepting validates, confirms and
' saves through GuardarArticulo, rolling back g_Transaccion when an error is reported, while
' closing disposes the form. Choosing a group reloads the subgroup list, the four "+.." buttons
' open add dialogs flagged through txtCodigo.Tag, and the select-all boxes tick the receipt and
' issue link grids. The supplier grid looks up the name for a typed NIT after the edit ends and
' opens a picker from its button column. llenarcontabilidad copies default accounts from
' alm_configuracion into a new article's receipt and issue link rows, and GuardarArticulo calls it
' after its commit.
Partial Public Class frmArticuloRegistro
    Inherits System.Windows.Forms.Form

    Private Sub frmArticuloRegistro_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Any failure while fetching the button images is ignored, so the form still loads, just
        ' with buttons lacking their images.
        On Error Resume Next
        btnAceptar.Image = frmImg.img.Images("ok")
        btnCancelar.Image = frmImg.img.Images("prohibido")
    End Sub

    Private Sub frmArticuloRegistro_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The lists are filled in the constructor, so the next use starts from a fresh instance.
        Me.Dispose()
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        ' Nothing is written unless f_blnDatosCorrectos passes and the user then confirms.
        If Not f_blnDatosCorrectos() Then Exit Sub
        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp) = MsgBoxResult.No Then Exit Sub

        On Error GoTo Salir
        GuardarArticulo()
' There is no Exit Sub before Salir, so it is reached both after an error and after a normal
' return. The rollback happens only when pg.f_blnError returns True.
Salir:
        Dim strError As String = ""
        If pg.f_blnError(strError) Then
            SqlS.DeshacerTransaccion(g_Transaccion)
        End If
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Lists the subgroups of the chosen group as "code -> name", the text frmArticulo looks for.
    ''' </summary>
    Private Sub cboGrupo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboGrupo.SelectedIndexChanged
        Dim dtSubgrupo As New DataTable
        ' The list and its text are cleared first, so deselecting the group leaves the subgroup
        ' combo empty rather than stale.
        cboSubgrupo.Items.Clear()
        cboSubgrupo.Text = ""
        If cboGrupo.SelectedIndex = -1 Then Exit Sub
        Using da As New SqlClient.SqlDataAdapter("SELECT cod_subgrupo, nom_subgrupo FROM alm_subgrupo WHERE cod_grupo = @grupo ORDER BY nom_subgrupo", g_strConexion)
            ' The query takes the group code from pg.ItemData(cboGrupo) as a parameter, so quotes
            ' in the code need no escaping.
            da.SelectCommand.Parameters.AddWithValue("@grupo", pg.ItemData(cboGrupo))
            da.Fill(dtSubgrupo)
        End Using
        For Each fila As DataRow In dtSubgrupo.Rows
            ' Appending "" turns a DBNull code into an empty string, so the stored item value is
            ' never DBNull.
            cboSubgrupo.Items.Add(New ItemData(fila("cod_subgrupo") & " -> " & fila("nom_subgrupo"), fila("cod_subgrupo") & ""))
        Next
    End Sub

    ' The "+.." buttons add a brand, reference, line or model; Tag "1" makes the dialog refill
    ' this form's list instead of the catalogue window.
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' g_blnEditando is the same global that GuardarArticulo reads to choose between INSERT and
        ' UPDATE, and it stays False after the dialog closes.
        g_blnEditando = False
        frmMarcaRegistro.txtCodigo.Tag = "1"
        frmMarcaRegistro.ShowDialog()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        g_blnEditando = False
        frmReferenciaRegistro.txtCodigo.Tag = "1"
        frmReferenciaRegistro.ShowDialog()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        g_blnEditando = False
        frmLineaRegistro.txtCodigo.Tag = "1"
        frmLineaRegistro.ShowDialog()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        g_blnEditando = False
        frmModeloRegistro.txtCodigo.Tag = "1"
        frmModeloRegistro.ShowDialog()
    End Sub

    Private Sub chkSeleccionarTodoIngreso_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSeleccionarTodoIngreso.CheckedChanged
        ' Every row's check cell is set to the box's state, so unticking clears all rows as well.
        ' GuardarArticulo links only the rows left True.
        For Each fila As DataGridViewRow In dgvIngreso.Rows
            fila.Cells("aplica_ingreso").Value = chkSeleccionarTodoIngreso.Checked
        Next
    End Sub

    Private Sub chkSeleccionarTodoEgreso_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSeleccionarTodoEgreso.CheckedChanged
        For Each fila As DataGridViewRow In dgvEgreso.Rows
            fila.Cells("aplica_egreso").Value = chkSeleccionarTodoEgreso.Checked
        Next
    End Sub

    Private Sub dgvIngreso_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvIngreso.CellContentClick
        ' A ticked box counts only once its edit is committed.
        dgvIngreso.CommitEdit(DataGridViewDataErrorContexts.Commit)
    End Sub

    Private Sub rbtManejaSerie_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtManejaSerieSi.CheckedChanged, rbtManejaSerieNo.CheckedChanged
        ' The number of serial digits only applies to articles that carry a serial.
        txtcan_articuloDigitoSerie.Enabled = rbtManejaSerieSi.Checked
    End Sub

    ''' <summary>
    ''' The button column opens the third-party picker, which adds the supplier as a new row of the grid
    ''' (frmTerceroSeleccionar case "produccion").
    ''' </summary>
    Private Sub dgvprovedor_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvprovedor.CellContentClick
        ' A click on the header has RowIndex -1, and only the "buscar" column opens the picker.
        If e.RowIndex < 0 OrElse dgvprovedor.Columns(e.ColumnIndex).Name <> "buscar" Then Exit Sub
        With frmTerceroSeleccionar
            .m_strEnviar = "produccion"
            .ShowDialog()
        End With
    End Sub

    ''' <summary>
    ''' The name of the NIT typed into the supplier grid, from tercero (blank when no third party has it). It is looked
    ''' up once the edit is over: a NIT typed into the row for new records reaches its row only after this event (Mono).
    ''' </summary>
    Private Sub dgvprovedor_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvprovedor.CellEndEdit
        If dgvprovedor.Columns(e.ColumnIndex).Name <> "nit" Then Exit Sub
        BeginInvoke(New Action(Sub()
                                   With dgvprovedor.Rows(e.RowIndex)
                                       ' The NIT goes in as a parameter; the lookup runs inside
                                       ' the deferred call, so it reads the value already
                                       ' committed to the row.
                                       Using cmd As New SqlClient.SqlCommand("SELECT nom_ter FROM tercero WHERE nit_ter = @nit", cn)
                                           cmd.Parameters.AddWithValue("@nit", .Cells("nit").Value & "")
                                           ' ExecuteScalar gives Nothing when no row matches and
                                           ' DBNull when nom_ter is null; appending "" turns
                                           ' either one into an empty string.
                                           .Cells("nom_ter").Value = cmd.ExecuteScalar() & ""
                                       End Using
                                   End With
                               End Sub))
    End Sub

    Private Sub txtPrecio_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtPrecio.LostFocus
        ' Any non-numeric text is reset to 0 when focus leaves, e.g. "12a" becomes "0". Empty text
        ' is reset too, because IsNumeric("") is False.
        If Not IsNumeric(txtPrecio.Text) Then txtPrecio.Text = 0
    End Sub

    Private Sub txtCodigoArticuloServicio_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtCodigoArticuloServicio.KeyPress, txtArticuloServicio.KeyPress
        ' Enter is marked handled so the box does nothing else with it, and focus moves forward in
        ' tab order, wrapping after the last control.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            Me.SelectNextControl(CType(sender, Control), True, True, True, True)
        End If
    End Sub

    ''' <summary>
    ''' Fills the accounts of a new article's links to receipt and issue types with the default
    ''' accounts kept in alm_configuracion (Datos generales).
    ''' </summary>
    Private Sub llenarcontabilidad(ByVal cod As String)
        ' Only the first configuration row is used; with no rows, the article's link rows keep
        ' whatever accounts they already had.
        Dim dtConfiguracion As DataTable = SqlS.f_dtDataTable("SELECT * FROM alm_configuracion", g_strConexion)
        If dtConfiguracion.Rows.Count = 0 Then Exit Sub
        Dim c As DataRow = dtConfiguracion.Rows(0)

        ' Every receipt link row of the article gets the same accounts, whatever its receipt type,
        ' and the update runs on cn without g_Transaccion.
        Using cmd As New SqlClient.SqlCommand("UPDATE alm_articulo_orden_ingreso_tipo_contabilidad SET debito_codigo=@deb, debito_cuenta=@debn, " &
                                              "credito_codigo=@cre, credito_cuenta=@cren, codigo_cuenta_iva=@iva, nombre_cuenta_iva=@ivan, " &
                                              "codigo_cuenta_ica=@ica, nombre_cuenta_ica=@ican WHERE cod_articulo=@cod", cn)
            cmd.Parameters.AddWithValue("@deb", pg.f_strNulo(c("codigo_cuenta_debito")))
            cmd.Parameters.AddWithValue("@debn", pg.f_strNulo(c("nombre_cuenta_debito")))
            cmd.Parameters.AddWithValue("@cre", pg.f_strNulo(c("codigo_cuenta_credito")))
            cmd.Parameters.AddWithValue("@cren", pg.f_strNulo(c("nombre_cuenta_credito")))
            cmd.Parameters.AddWithValue("@iva", pg.f_strNulo(c("codigo_cuenta_iva")))
            cmd.Parameters.AddWithValue("@ivan", pg.f_strNulo(c("nombre_cuenta_iva")))
            cmd.Parameters.AddWithValue("@ica", pg.f_strNulo(c("codigo_cuenta_ica")))
            cmd.Parameters.AddWithValue("@ican", pg.f_strNulo(c("nombre_cuenta_ica")))
            cmd.Parameters.AddWithValue("@cod", cod)
            cmd.ExecuteNonQuery()
        End Using

        ' Issue links take the configuration columns with the 1 suffix, plus the cost and discount
        ' accounts; unlike receipts, no ICA account is set here. The configuration's
        ' codigo_cuenta_descuento is stored in codigo_cuenta_desc.
        Using cmd As New SqlClient.SqlCommand("UPDATE alm_articulo_orden_egreso_tipo_contabilidad SET debito_codigo=@deb, debito_cuenta=@debn, " &
                                              "credito_codigo=@cre, credito_cuenta=@cren, codigo_cuenta_iva=@iva, nombre_cuenta_iva=@ivan, " &
                                              "codigo_cuenta_costo=@cos, nombre_cuenta_costo=@cosn, codigo_cuenta_desc=@des, nombre_cuenta_desc=@desn " &
                                              "WHERE cod_articulo=@cod", cn)
            cmd.Parameters.AddWithValue("@deb", pg.f_strNulo(c("codigo_cuenta_debito1")))
            cmd.Parameters.AddWithValue("@debn", pg.f_strNulo(c("nombre_cuenta_debito1")))
            cmd.Parameters.AddWithValue("@cre", pg.f_strNulo(c("codigo_cuenta_credito1")))
            cmd.Parameters.AddWithValue("@cren", pg.f_strNulo(c("nombre_cuenta_credito1")))
            cmd.Parameters.AddWithValue("@iva", pg.f_strNulo(c("codigo_cuenta_iva1")))
            cmd.Parameters.AddWithValue("@ivan", pg.f_strNulo(c("nombre_cuenta_iva1")))
            cmd.Parameters.AddWithValue("@cos", pg.f_strNulo(c("codigo_cuenta_costo")))
            cmd.Parameters.AddWithValue("@cosn", pg.f_strNulo(c("nombre_cuenta_costo")))
            cmd.Parameters.AddWithValue("@des", pg.f_strNulo(c("codigo_cuenta_descuento")))
            cmd.Parameters.AddWithValue("@desn", pg.f_strNulo(c("nombre_cuenta_descuento")))
            cmd.Parameters.AddWithValue("@cod", cod)
            cmd.ExecuteNonQuery()
        End Using
    End Sub
End Class
