' Handles this form's interaction events: dragging and zooming the person's picture, resizing
' through two splitters, a help legend of the record codes, opening web pages from the
' work-experience grid, and row counters in the status bar. MouseDown records the drag origin in
' m_PanStartPoint, and MouseMove reads it to scroll the picture's container panel. Both splitters
' re-center the picture once they stop, because Panel1's size has changed. Entering a cell in any
' of seven grids updates one shared "record X of Y" label, which is cleared when focus leaves the
' tab control.
Partial Class frmPersonal
    Inherits System.Windows.Forms.Form

    Private Sub picPersona_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles picPersona.MouseDown
        ' The point is kept in picture coordinates so that MouseMove can measure the drag from it.
        Cursor.Current = Cursors.SizeAll
        'empezamos a mover
        m_PanStartPoint = New Point(e.X, e.Y)
    End Sub

    Private Sub picPersona_MouseMove(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles picPersona.MouseMove
        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub
        ' dx and dy grow as the pointer moves left or up. This scrolls the view in the opposite
        ' direction, so the picture follows the pointer.
        Dim dx As Integer = m_PanStartPoint.X - e.X
        Dim dy As Integer = m_PanStartPoint.Y - e.Y
        'sólo movemos cuando se arrastra con el botón izq
        Me.splitG.Panel1.AutoScrollPosition = New Drawing.Point((dx - Me.splitG.Panel1.AutoScrollPosition.X), (dy - Me.splitG.Panel1.AutoScrollPosition.Y))
    End Sub

    Private Sub picPersona_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picPersona.MouseUp
        Cursor.Current = Cursors.Arrow
    End Sub

    Private Sub frmPersonal_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape : Me.Close()
            ' Each zoom step changes g_dblEscalaActual by 0.01, and Panel1 is passed together with
            ' the picture being scaled.
            Case Keys.Add And e.Control : f_strZoom(Me.picPersona, g_dblEscalaActual + 0.01, Me.splitG.Panel1) 'ACERCAR.
            Case Keys.Subtract And e.Control : f_strZoom(Me.picPersona, g_dblEscalaActual - 0.01, Me.splitG.Panel1) 'ALEJAR
        End Select
    End Sub

    Private Sub splitG_SplitterMoved(sender As Object, e As System.Windows.Forms.SplitterEventArgs) Handles splitG.SplitterMoved
        ' Once the splitter stops, Panel1 has a new size, so the picture is centered again inside
        ' it.
        Centrar_Picturebox(picPersona, Me.splitG.Panel1)
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub splitG_SplitterMoving(sender As Object, e As System.Windows.Forms.SplitterCancelEventArgs) Handles splitG.SplitterMoving
        Cursor.Current = Cursors.NoMoveHoriz
    End Sub

    Private Sub spl_SplitterMoved(sender As Object, e As System.Windows.Forms.SplitterEventArgs) Handles spl.SplitterMoved
        Centrar_Picturebox(picPersona, Me.splitG.Panel1)
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub spl_SplitterMoving(sender As Object, e As System.Windows.Forms.SplitterCancelEventArgs) Handles spl.SplitterMoving
        Cursor.Current = Cursors.NoMoveVert
    End Sub

    Private Sub btnAyuda_Click(sender As System.Object, e As System.EventArgs) Handles btnAyuda.Click
        MessageBox.Show("TIPO:" & vbCrLf &
                    vbTab & "[PRI]: Privada." & vbCrLf &
                        vbTab & "[PUB]: Pública." & vbCrLf &
                        vbTab & "[IND]: Independiente." & vbCrLf & vbCrLf &
                        "DEDICACIÓN:" & vbCrLf &
                        vbTab & "[TC]: Tiempo Completo." & vbCrLf &
                        vbTab & "[MT]: Medio Tiempo." & vbCrLf &
                        vbTab & "[TP]: Tiempo parcial." & vbCrLf & vbCrLf &
                        "CAUSA DEL RETIRO:" & vbCrLf &
                        vbTab & "[01]: Terminación de la obra, del plazo o cumplimiento del contrato o vencimiento." & vbCrLf &
                        vbTab & "[02]: Renuncia voluntaria." & vbCrLf & vbCrLf &
                        "TIPO CONTRATO:" & vbCrLf &
                        vbTab & "[TEF]: Término fijo." & vbCrLf &
                        vbTab & "[TEI]: Término indefinido." & vbCrLf &
                        vbTab & "[POL]: Por obra o labor." & vbCrLf &
                        vbTab & "[OCA]: Ocacional." & vbCrLf &
                        vbTab & "[PPS]: Por prestación de servicio." & vbCrLf & vbCrLf &
                        "MODALIDAD CONTRATO:" & vbCrLf &
                        vbTab & "[DIR]: Directa." & vbCrLf &
                        vbTab & "[PAG]: Por agencia." & vbCrLf & vbCrLf,
                        g_strApp, MessageBoxButtons.OK)
    End Sub

    Private Sub dgvExperienciaLaboral_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvExperienciaLaboral.CellClick
        With dgvExperienciaLaboral
            If .RowCount <> 0 AndAlso e.RowIndex >= 0 Then
                ' The row is read from CurrentRow, not from e.RowIndex. The RowCount and RowIndex
                ' checks skip empty grids and header clicks.
                Dim indice As Integer = .CurrentRow.Index
                ' Only a click in the pag_web column with a non-empty value tries to open a page.
                If e.ColumnIndex = .Columns("pag_web").Index AndAlso Not String.IsNullOrEmpty(Convert.ToString(.Rows(indice).Cells("pag_web").Value)) Then
                    Dim direccion As Uri = f_UriPaginaWeb(Convert.ToString(.Rows(indice).Cells("pag_web").Value))
                    ' f_UriPaginaWeb returns Nothing for unusable text, and then nothing is
                    ' opened.
                    If direccion IsNot Nothing Then Process.Start(direccion.AbsoluteUri)
                End If
            End If
        End With
    End Sub

    Private Shared Function f_UriPaginaWeb(ByVal valor As String) As Uri
        Dim direccion As Uri = Nothing
        Dim texto As String = valor.Trim()
        If Not Uri.TryCreate(texto, UriKind.Absolute, direccion) Then
            If Not Uri.TryCreate("http://" & texto, UriKind.Absolute, direccion) Then Return Nothing
        End If
        If direccion.Scheme <> Uri.UriSchemeHttp AndAlso direccion.Scheme <> Uri.UriSchemeHttps Then Return Nothing
        Return direccion
    End Function

    Private Sub tbc_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles tbc.SelectedIndexChanged
        TotalAdicional()
    End Sub

    Private Sub tbc_Leave(sender As Object, e As System.EventArgs) Handles tbc.Leave
        ' Clears the status texts that the tab handlers and grid handlers fill in, so stale counts
        ' don't stay visible after the tabs lose focus.
        stbTotalAdicional.Text = ""
        stbRegistroXdeY2.Text = ""
    End Sub

    Private Sub dgvExperienciaLaboral_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvExperienciaLaboral.CellEnter, dgvIdioma.CellEnter, dgvConocimientoAdicional.CellEnter, dgvReferencias.CellEnter, dgvEducacionSuperior.CellEnter, dgvProfesion.CellEnter, dgvEspecialidad.CellEnter
        ' sender is used late-bound, so this one handler serves all seven grids. The index gets +1
        ' for one-based display. Example: entering the third of ten rows shows "Registro: 3 de
        ' 10".
        stbRegistroXdeY2.Text = "Registro: " & FormatNumber(sender.CurrentRow.Index + 1, 0) & " de " & FormatNumber(sender.RowCount, 0)
    End Sub

End Class
