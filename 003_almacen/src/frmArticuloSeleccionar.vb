''' <summary>
''' Lets the user find an article by code prefix or by part of its name, lists the matches in a
''' grid, and copies the chosen article's code and name into the form named by g_strEnviar. The
''' caller sets g_strEnviar, and optionally m_strCodigoArticulo, before the form loads. Load puts
''' that code in the code box and runs the first search, so the grid opens already filtered.
''' Choosing a row with the button or a double-click runs EnviarArticulo and then closes the form,
''' and FormClosed disposes the instance.
''' </summary>
Public Class frmArticuloSeleccionar

    Private m_strSQL As String

    ''' <summary>
    ''' Target key read by both BuscarArticulo and EnviarArticulo: it decides the extra
    ''' manufacturing filter and which form receives the article, and an unmatched value sends
    ''' nothing.
    ''' </summary>
    Public g_strEnviar As String
    Public m_strCodigoArticulo As String

    Private Sub BuscarArticulo()

        ' Handles pending window messages so the form can repaint before the query runs.
        Application.DoEvents()

        m_strSQL = "SELECT * FROM view_alm_articulo "

        ' Only these two targets add fabricar = 'S', so they list only articles flagged for
        ' manufacturing, while every other target sees the whole view.
        If g_strEnviar = "Orden de produccion" Or g_strEnviar = "Listado de Materiales" Then
            If rbtCodigo.Checked = True Then
                ' Quotes are doubled so typed text stays inside the SQL literal; for example O'B
                ' becomes LIKE 'O''B%', a prefix match on the code.
                m_strSQL += "WHERE cod_articulo LIKE '" + Replace(txtCodigo.Text, "'", "''") + "%' and fabricar = 'S' "
            ElseIf rbtArticulo.Checked = True Then
                ' The name is wrapped in % on both sides, so it matches anywhere in nom_articulo
                ' and not only at the start.
                m_strSQL += "WHERE nom_articulo LIKE '%" + Replace(txtArticulo.Text, "'", "''") + "%' and fabricar = 'S' "
            End If

        Else
            ' If neither radio button is checked, no WHERE clause is added and the whole view is
            ' returned.
            If rbtCodigo.Checked = True Then
                m_strSQL += "WHERE cod_articulo LIKE '" + Replace(txtCodigo.Text, "'", "''") + "%' "
            ElseIf rbtArticulo.Checked = True Then
                m_strSQL += "WHERE nom_articulo LIKE '%" + Replace(txtArticulo.Text, "'", "''") + "%' "
            End If
        End If



        ' The old binding is cleared before the new dataset is bound.
        dgvArticulo.DataSource = Nothing
        With dgvArticulo
            .DataSource = SqlS.f_dsDataSet(m_strSQL, "view_alm_articulo", cn, Nothing)
            .DataMember = "view_alm_articulo"
        End With

        ' Selecting stays possible only when the search found rows, so the button path always has
        ' a current row to read.
        If dgvArticulo.RowCount > 0 Then
            btnSeleccionar.Enabled = True
        Else
            btnSeleccionar.Enabled = False
        End If

        Dim strError As String = ""
        pg.f_blnError(strError)

    End Sub

    ''' <summary>
    ''' On Error GoTo L0 also falls through to L0 on success, so the trailing call runs whether or
    ''' not the search failed.
    ''' </summary>
    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btnBuscar.Click

        On Error GoTo L0
        BuscarArticulo()

L0:     Dim strError As String = ""
        pg.f_blnError(strError)

    End Sub

    ''' <summary>
    ''' Targets that hold a grid get the article in their current detail row, and targets that hold
    ''' text boxes get it in their code and name fields. The forms are reached through their default
    ''' instances.
    ''' </summary>
    Private Sub EnviarArticulo()

        Select Case g_strEnviar

            Case "Orden Compra"

                With frmOrdenCompra

                    .dgvDetalle.Item("cod_articulo", .dgvDetalle.CurrentRow.Index).Value = dgvArticulo.Item("cod_articulo", dgvArticulo.CurrentRow.Index).Value
                    .dgvDetalle.Item("nom_articulo", .dgvDetalle.CurrentRow.Index).Value = dgvArticulo.Item("nom_articulo", dgvArticulo.CurrentRow.Index).Value
                    ' A newly chosen article starts with total and iva set to zero in the target
                    ' row.
                    .dgvDetalle.Item("total", .dgvDetalle.CurrentRow.Index).Value = 0
                    .dgvDetalle.Item("iva", .dgvDetalle.CurrentRow.Index).Value = 0

                End With

            Case "lista materiales"

                With frmlistamateriales

                    .dgvDetalle.Item("cod_articulo", .dgvDetalle.CurrentRow.Index).Value = dgvArticulo.Item("cod_articulo", dgvArticulo.CurrentRow.Index).Value
                    .dgvDetalle.Item("nom_articulo", .dgvDetalle.CurrentRow.Index).Value = dgvArticulo.Item("nom_articulo", dgvArticulo.CurrentRow.Index).Value
                    .dgvDetalle.Item("total", .dgvDetalle.CurrentRow.Index).Value = 0
                    .dgvDetalle.Item("iva", .dgvDetalle.CurrentRow.Index).Value = 0
                    ' Both dates are set to today as text, for example 05/03/2024 for 5 March
                    ' 2024, in day/month/year order.
                    .dgvDetalle.Item("fec_desde", .dgvDetalle.CurrentRow.Index).Value = Format(Now, "dd/MM/yyyy")
                    .dgvDetalle.Item("fec_hasta", .dgvDetalle.CurrentRow.Index).Value = Format(Now, "dd/MM/yyyy")

                End With

            Case "Orden de Ingreso"

                With frmOrdenIngreso

                    .txtCodigoArticulo.Text = dgvArticulo.Item("cod_articulo", dgvArticulo.CurrentRow.Index).Value
                    .txtArticulo.Text = dgvArticulo.Item("nom_articulo", dgvArticulo.CurrentRow.Index).Value

                End With

            Case "Orden de Egreso"

                With frmOrdenEgreso

                    .txtCodigoArticulo.Text = dgvArticulo.Item("cod_articulo", dgvArticulo.CurrentRow.Index).Value
                    .txtArticulo.Text = dgvArticulo.Item("nom_articulo", dgvArticulo.CurrentRow.Index).Value

                End With

            Case "Orden de produccion"

                With frmOrdenfabricacion

                    .txtCodigoArticulo.Text = dgvArticulo.Item("cod_articulo", dgvArticulo.CurrentRow.Index).Value
                    .txtArticulo.Text = dgvArticulo.Item("nom_articulo", dgvArticulo.CurrentRow.Index).Value

                End With

            Case "Listado de Materiales"

                With frmlistamateriales

                    .txtcodigoproducto.Text = dgvArticulo.Item("cod_articulo", dgvArticulo.CurrentRow.Index).Value
                    .txtproducto.Text = dgvArticulo.Item("nom_articulo", dgvArticulo.CurrentRow.Index).Value

                End With

            Case "Imprimir Orden Compra"

                With frmOrdenCompraImprimir

                    .txtCodigoArticulo.Text = dgvArticulo.Item("cod_articulo", dgvArticulo.CurrentRow.Index).Value
                    .txtArticulo.Text = dgvArticulo.Item("nom_articulo", dgvArticulo.CurrentRow.Index).Value

                End With

            Case "Imprimir Orden Ingreso"

                With frmOrdenIngresoImprimir

                    .txtCodigoArticulo.Text = dgvArticulo.Item("cod_articulo", dgvArticulo.CurrentRow.Index).Value
                    .txtArticulo.Text = dgvArticulo.Item("nom_articulo", dgvArticulo.CurrentRow.Index).Value

                End With

            Case "Imprimir Orden Egreso"

                With frmOrdenEgresoImprimir

                    .txtCodigoArticulo.Text = dgvArticulo.Item("cod_articulo", dgvArticulo.CurrentRow.Index).Value
                    .txtArticulo.Text = dgvArticulo.Item("nom_articulo", dgvArticulo.CurrentRow.Index).Value

                End With

            Case "Recalcular Kardex"

                With frmRecalcularKardex

                    .dgvKardex.Item("cod_articulo", .dgvKardex.CurrentRow.Index).Value = dgvArticulo.Item("cod_articulo", dgvArticulo.CurrentRow.Index).Value
                    .dgvKardex.Item("nom_articulo", .dgvKardex.CurrentRow.Index).Value = dgvArticulo.Item("nom_articulo", dgvArticulo.CurrentRow.Index).Value

                End With

        End Select

    End Sub

    ''' <summary>
    ''' When EnviarArticulo raises an error, control jumps to L0 and skips Me.Close, so the form
    ''' stays open.
    ''' </summary>
    Private Sub btnSeleccionar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionar.Click

        On Error GoTo L0
        EnviarArticulo()
        Me.Close()

L0:     Dim strError As String = ""
        pg.f_blnError(strError)

    End Sub


    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btnCancelar.Click

        Me.Close()

    End Sub

    Private Sub frmArticuloSeleccionar_FormClosed(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.FormClosedEventArgs) _
    Handles Me.FormClosed

        ' The instance is disposed once closed, so a later use needs a new instance.
        Me.Dispose()

    End Sub

    Private Sub frmArticuloSeleccionar_Load(ByVal sender As Object, _
                                           ByVal e As System.EventArgs) _
    Handles MyBase.Load

        ' A missing image must not stop the form from loading, and On Error GoTo 0 then turns
        ' normal error handling back on.
        On Error Resume Next
        btnBuscar.Image = frmImg.img.Images("buscar")
        On Error GoTo 0

        ' Only the columns set up in the designer are shown, and the view's other columns stay
        ' hidden.
        dgvArticulo.AutoGenerateColumns = False

        txtCodigo.Text = m_strCodigoArticulo

        BuscarArticulo()

    End Sub

    Private Sub ActivarObjetos()

        ' Runs on every change of either radio button and passes each text box with its own
        ' button's checked state.
        pg.ActDes(txtArticulo, rbtArticulo.Checked, Nothing, "Vacio", "Vacio")
        pg.ActDes(txtCodigo, rbtCodigo.Checked, Nothing, "Vacio", "Vacio")

    End Sub

    Private Sub rbtCodigo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles rbtCodigo.CheckedChanged

        ActivarObjetos()

    End Sub

    Private Sub rbtArticulo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles rbtArticulo.CheckedChanged

        ActivarObjetos()

    End Sub

    Private Sub frmArticuloSeleccionar_Shown(ByVal sender As Object, _
                                            ByVal e As System.EventArgs) _
    Handles MyBase.Shown

        ' Focus is set in Shown, not in Load, because a control can't take focus until the form is
        ' visible.
        txtCodigo.Focus()

    End Sub

    Private Sub dgvArticulo_CellContentClick(ByVal sender As System.Object, _
                                             ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
    Handles dgvArticulo.CellContentClick

    End Sub

    ''' <summary>
    ''' Double-clicking does the same as the select button but skips its enabled check; an error,
    ''' for example when there is no current row, jumps to L0 without closing the form.
    ''' </summary>
    Private Sub dgvArticulo_CellDoubleClick(ByVal sender As System.Object, _
                                            ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
    Handles dgvArticulo.CellDoubleClick

        On Error GoTo L0
        EnviarArticulo()
        Me.Close()

L0:     Dim strError As String = ""
        pg.f_blnError(strError)

    End Sub

End Class
