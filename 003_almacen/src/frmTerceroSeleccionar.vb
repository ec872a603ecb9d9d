''' <summary>
''' Lets the user find a third party by an identification prefix or a name prefix, then copies the
''' chosen row into whichever calling form m_strEnviar names. The caller sets m_strEnviar, and
''' optionally m_strCodigo, before showing this form. Load puts m_strCodigo into the identification
''' box and runs the first search. BuscarTercero fills the grid dgvTercero, and EnviarTercero reads
''' its current row. Choosing a row by button or by double click sends it and then closes the form,
''' which disposes itself on close.
''' </summary>
Public Class frmTerceroSeleccionar
    Dim m_strSQL As String
    Friend m_strEnviar As String
    Friend m_strCodigo As String
    Private Sub BuscarTercero()
        ' m_strSQL is rebuilt on each search. If neither radio is checked, no WHERE clause is
        ' added, so every row of tercero is returned, including code '00000'.
        m_strSQL = "SELECT * FROM tercero "
        If rbtIdentificacion.Checked = True Then
            ' Doubling quotes keeps the typed text inside the literal, and the trailing % makes it
            ' a prefix match, so "80'1" gives nit_ter LIKE '80''1%'. When a filter is applied,
            ' code '00000' is excluded.
            m_strSQL = m_strSQL & "WHERE nit_ter LIKE " & "'" & Replace(txtIdentificacion.Text, "'", "''") & "%' and  cod_ter <>'00000'"
        ElseIf rbtTercero.Checked = True Then
            m_strSQL = m_strSQL & "WHERE nom_ter LIKE " & "'" & Replace(txtTercero.Text, "'", "''") & "%' and cod_ter <>'00000'"
        End If
        ' Clearing first drops the previous binding before the new DataSet is bound.
        dgvTercero.DataSource = Nothing
        With dgvTercero
            .DataSource = SqlS.f_dsDataSet(m_strSQL, "tercero", cn, Nothing)
            ' DataMember must match the table name "tercero" given to f_dsDataSet.
            .DataMember = "tercero"
        End With

        ' Selecting is possible only when the search returned rows.
        If dgvTercero.RowCount > 0 Then
            btnSeleccionar.Enabled = True
        Else
            btnSeleccionar.Enabled = False
        End If
        Dim strError As String = ""
        pg.f_blnError(strError)
    End Sub

    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        ' Execution also falls through to L0 on success, so f_blnError runs after every search,
        ' whether it failed or not.
        On Error GoTo L0
        BuscarTercero()
L0:
        Dim strError As String = ""
        pg.f_blnError(strError)
    End Sub
    Private Sub EnviarTercero()
        ' An unmatched m_strEnviar fits no case, so nothing is sent. Each case writes to the
        ' target form's default instance and reads the grid's current row, so a missing current
        ' row raises an error that the caller's handler takes.
        Select Case m_strEnviar
            Case "Orden Compra"
                With frmOrdenCompra
                    ' Only this case strips "*" from nit_ter. The other cases strip it from
                    ' nom_ter and copy nit_ter unchanged.
                    .txtIdentificacion.Text = Replace(dgvTercero("nit_ter", dgvTercero.CurrentRow.Index).Value, "*", "")
                    .m_strCodigoTercero = dgvTercero("cod_ter", dgvTercero.CurrentRow.Index).Value
                End With
            Case "Orden de Ingreso"
                With frmOrdenIngreso
                    .txtIdentificacionTercero.Text = dgvTercero("nit_ter", dgvTercero.CurrentRow.Index).Value
                    .txtTercero.Text = Replace(dgvTercero("nom_ter", dgvTercero.CurrentRow.Index).Value, "*", "")
                    .m_strCodigoTercero = dgvTercero("cod_ter", dgvTercero.CurrentRow.Index).Value
                End With
            Case "Orden de Egreso"
                With frmOrdenEgreso
                    .txtIdentificacionTercero.Text = dgvTercero("nit_ter", dgvTercero.CurrentRow.Index).Value
                    .txtTercero.Text = Replace(dgvTercero("nom_ter", dgvTercero.CurrentRow.Index).Value, "*", "")
                    .m_strCodigoTercero = dgvTercero("cod_ter", dgvTercero.CurrentRow.Index).Value
                End With
            Case "Orden de Produccion"
                With frmOrdenfabricacion
                    .txtIdentificacionTercero.Text = dgvTercero("nit_ter", dgvTercero.CurrentRow.Index).Value
                    .txtTercero.Text = Replace(dgvTercero("nom_ter", dgvTercero.CurrentRow.Index).Value, "*", "")
                    .m_strCodigoTercero = dgvTercero("cod_ter", dgvTercero.CurrentRow.Index).Value
                End With
            ' This target receives only the identification. The printing targets below receive the
            ' identification and the name, but no cod_ter.
            Case "Orden de Egreso Actualizar"
                With frmOrdenEgresoActualizar
                    .txtIdentificacionTercero.Text = dgvTercero("nit_ter", dgvTercero.CurrentRow.Index).Value
                End With
            Case "Imprimir Orden Compra"
                With frmOrdenCompraImprimir
                    .txtIdentificacionTercero.Text = dgvTercero("nit_ter", dgvTercero.CurrentRow.Index).Value
                    .txtTercero.Text = Replace(dgvTercero("nom_ter", dgvTercero.CurrentRow.Index).Value, "*", "")
                End With
            Case "Imprimir Orden Ingreso"
                With frmOrdenIngresoImprimir
                    .txtIdentificacionTercero.Text = dgvTercero("nit_ter", dgvTercero.CurrentRow.Index).Value
                    .txtTercero.Text = Replace(dgvTercero("nom_ter", dgvTercero.CurrentRow.Index).Value, "*", "")
                End With
            Case "Imprimir Orden Egreso"
                With frmOrdenEgresoImprimir
                    .txtIdentificacionTercero.Text = dgvTercero("nit_ter", dgvTercero.CurrentRow.Index).Value
                    .txtTercero.Text = Replace(dgvTercero("nom_ter", dgvTercero.CurrentRow.Index).Value, "*", "")
                End With
            Case "Imprimir Orden Ingreso Contrato Suministro"
                With frmOrdenIngresoContratoImprimir
                    .txtIdentificacionTercero.Text = dgvTercero("nit_ter", dgvTercero.CurrentRow.Index).Value
                    .txtTercero.Text = Replace(dgvTercero("nom_ter", dgvTercero.CurrentRow.Index).Value, "*", "")
                End With
            Case "produccion"
                With frmArticuloRegistro
                    ' A new row of dgvprovedor: its last row is the row for new records, which keeps no value set here.
                    With .dgvprovedor.Rows(.dgvprovedor.Rows.Add())
                        .Cells("nit").Value = dgvTercero("nit_ter", dgvTercero.CurrentRow.Index).Value
                        .Cells("nom_ter").Value = Replace(dgvTercero("nom_ter", dgvTercero.CurrentRow.Index).Value, "*", "")
                    End With
                End With
        End Select
    End Sub

    Private Sub btnSeleccionar_Click(sender As Object, e As EventArgs) Handles btnSeleccionar.Click
        On Error GoTo L0
        ' If EnviarTercero raises an error, control jumps to L0 and Me.Close is skipped, so the
        ' form stays open for another choice.
        EnviarTercero()
        Me.Close()
L0:
        Dim strError As String = ""
        pg.f_blnError(strError)
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Close()
    End Sub

    Private Sub frmTerceroSeleccionar_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Disposing on close releases the form and its grid data, so it cannot be shown again
        ' through the same object.
        Dispose()
    End Sub

    Private Sub frmTerceroSeleccionar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Missing images must not stop loading, so errors are skipped only for these two lines,
        ' and normal handling is restored after them.
        On Error Resume Next
        Me.btnBuscar.Image = frmImg.img.Images.Item("buscar")
        Me.btncrear.Image = frmImg.img.Images.Item("nuevo")
        On Error GoTo 0
        ' With auto-generation off, only the columns defined on the grid show. The code reads
        ' nit_ter, nom_ter and cod_ter by column name.
        dgvTercero.AutoGenerateColumns = False
        ' m_strCodigo must be set before Load, because it becomes the prefix of the first search
        ' when the identification option is checked.
        txtIdentificacion.Text = m_strCodigo
        BuscarTercero()

    End Sub
    Private Sub ActivarObjetos()
        ' Both boxes are handled on either radio change, and each is passed its own radio's
        ' checked state.
        pg.ActDes(txtTercero, rbtTercero.Checked, Nothing, "Vacio", "Vacio")
        pg.ActDes(txtIdentificacion, rbtIdentificacion.Checked, Nothing, "Vacio", "Vacio")
    End Sub

    Private Sub rbtIdentificacion_CheckedChanged(sender As Object, e As EventArgs) Handles rbtIdentificacion.CheckedChanged
        ActivarObjetos()
    End Sub

    Private Sub rbtTercero_CheckedChanged(sender As Object, e As EventArgs) Handles rbtTercero.CheckedChanged
        ActivarObjetos()
    End Sub

    Private Sub frmTerceroSeleccionar_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Focus is set in Shown because controls cannot take focus before the form is visible.
        txtIdentificacion.Focus()

    End Sub

    Private Sub dgvTercero_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvTercero.CellContentClick

    End Sub

    Private Sub btncrear_Click(sender As Object, e As EventArgs) Handles btncrear.Click
        ' The flag is cleared before the modal dialog opens, and the grid is not searched again
        ' when the dialog closes.
        g_blnEditando = False
        With frmTerceroRegistro
            .ShowDialog()
        End With

    End Sub

    Private Sub dgvTercero_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvTercero.CellDoubleClick
        ' RowIndex is -1 when the header is double-clicked, and that must not send anything.
        If e.RowIndex < 0 Then Exit Sub
        On Error GoTo L0
        ' This uses the same send-then-close path as btnSeleccionar, so an error here also leaves
        ' the form open.
        EnviarTercero()
        Me.Close()
L0:
        Dim strError As String = ""
        pg.f_blnError(strError)
    End Sub
End Class
