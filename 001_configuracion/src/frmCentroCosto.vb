''' <summary>
''' Lists the rows of centro_costo in dgvCentroUtilidad and runs new, modify, delete, refresh, print
''' and close actions from the toolbar ts and from menu items. VisibleMenu builds the toolbar
''' buttons each time the form activates and disposes them when it deactivates. Each button is wired
''' to the same handler as its menu item. Before each action, a permission object from
''' f_ActBarraGeneral(f_Permiso(...)) is checked for the matching right, and most actions check the
''' select right again afterwards, closing or disposing the form when it is refused. The row acted
''' on is m_intRow, which RowEnter keeps current.
''' </summary>
Public Class frmCentroCosto
    ''' <summary>
    ''' Index of the grid row last entered. Delete and modify read the code from this row, so it has
    ''' to follow the user's selection.
    ''' </summary>
    Dim m_intRow As Integer
    ''' <summary>
    ''' Stays False until Shown has run, and until then Activated skips its permission check.
    ''' </summary>
    Dim m_blnMostrado As Boolean
    Dim m_strSQL As String
    ''' <summary>
    ''' Reused for every button VisibleMenu creates, so after a build it refers only to the last one
    ''' added.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    Dim tsbSep As ToolStripSeparator

    Private Sub frmCentroCosto_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ts.Visible = False
        ' Removes the buttons so Activated can rebuild them. Without this pairing, each activation
        ' would add another full set to ts.
        VisibleMenu(False)
    End Sub

    Private Sub frmCentroCosto_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        With dgvCentroUtilidad

            ' Only the columns defined in the designer are shown. Fields returned by SELECT * that
            ' no column binds to stay hidden.
            .AutoGenerateColumns = False

        End With

        LlenarCentroUtilidad()

    End Sub

    Private Sub LlenarCentroUtilidad()

        On Error GoTo L0

        With dgvCentroUtilidad

            ' Rows with code '0' are left out of the grid. This query has no ORDER BY, unlike the
            ' reload after a delete.
            .DataSource = f_dsDataSet("SELECT * FROM centro_costo WHERE cod_centro_costo <> '0'", "centro_costo", cn)

            .DataMember = "centro_costo"

            .Refresh()

        End With

' The label is also reached after a successful load, so f_blnError runs on every call.
L0:
        Call f_blnError()
    End Sub

    Private Sub frmCentroCosto_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ts.Visible = True
        VisibleMenu(True)
        ' Re-checks permission on every reactivation after the first display, closing the form if
        ' the select right is gone.
        If m_blnMostrado Then
            With f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.CENTRO_UTILIDAD, g_strConexion, dgvCentroUtilidad), ts, tsmRegistro, dgvCentroUtilidad)
                If Not .PermisoSelect Then
                    Me.Close()
                End If
            End With
        End If


    End Sub

    Private Sub dgvCentroUtilidad_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCentroUtilidad.RowEnter
        m_intRow = e.RowIndex

    End Sub

    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)

        ' Items.Item returns Nothing for a name not on the strip, and calling Dispose on it raises
        ' an error. Resume Next lets the remaining removals go on.
        On Error Resume Next
        With ts
            If Visible Then
                tsb = New ToolStripButton
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = My.Resources.Recurso.nuevo24
                ' The menu item's handler is reused, so the button and the menu entry perform the
                ' same permission checks and action.
                AddHandler tsb.Click, AddressOf tsmNuevo_Click
                .Items.Add(tsb)
                tsmNuevo.Image = My.Resources.Recurso.nuevo24

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep1"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbModificar"
                tsb.Text = "Modificar"
                tsb.Image = My.Resources.Recurso.modificar24
                AddHandler tsb.Click, AddressOf tsmModificar_Click
                .Items.Add(tsb)
                tsmModificar.Image = My.Resources.Recurso.modificar24

                tsb = New ToolStripButton
                tsb.Name = "tsbEliminar"
                tsb.Text = "Eliminar"
                tsb.Image = My.Resources.Recurso.eliminar24
                AddHandler tsb.Click, AddressOf tsmEliminar_Click
                .Items.Add(tsb)
                tsmEliminar.Image = My.Resources.Recurso.eliminar24


                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep3"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbRefrescar"
                tsb.Text = "Refrescar"
                tsb.Image = My.Resources.Recurso.refrescar24
                AddHandler tsb.Click, AddressOf tsmRefrescar_Click
                .Items.Add(tsb)
                tsmRefrescar.Image = My.Resources.Recurso.refrescar24

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep4"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbImprimir"
                tsb.Text = "Imprimir"
                tsb.Image = My.Resources.Recurso.imprimir24
                AddHandler tsb.Click, AddressOf tsmImprimir_Click
                .Items.Add(tsb)
                tsmImprimir.Image = My.Resources.Recurso.imprimir24

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep5"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbCerrar"
                tsb.Text = "Cerrar"
                tsb.Image = My.Resources.Recurso.cerrar24
                ' tsmCerrar_Click has no Handles clause, so this AddHandler is its only wiring.
                AddHandler tsb.Click, AddressOf tsmCerrar_Click
                .Items.Add(tsb)

            Else
                ' Disposing an item takes it off ts.Items. Lookup is by Name, so these names must
                ' match the ones given when the buttons were built.
                .Items.Item("tsbNuevo").Dispose()
                .Items.Item("tsbSep1").Dispose()
                .Items.Item("tsbModificar").Dispose()
                .Items.Item("tsbEliminar").Dispose()
                .Items.Item("tsbSep2").Dispose()
                .Items.Item("tsbBuscar").Dispose()
                .Items.Item("tsbSep3").Dispose()
                .Items.Item("tsbImprimir").Dispose()
                .Items.Item("tsbSep4").Dispose()
                .Items.Item("tsbRefrescar").Dispose()
                .Items.Item("tsbSep5").Dispose()
                .Items.Item("tsbCerrar").Dispose()

            End If
            tsmSalir.Image = My.Resources.Recurso.salir24
        End With
    End Sub

    Private Sub frmCentroCosto_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        ' If the select right is refused on first display, the form is disposed before it is
        ' maximized.
        With f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.CENTRO_UTILIDAD, g_strConexion, dgvCentroUtilidad), ts, tsmRegistro, dgvCentroUtilidad)

            If Not .PermisoSelect Then
                Me.Dispose()

            End If

        End With

        ' Set only after the first check, so from now on Activated adds its own check.
        m_blnMostrado = True
        Me.WindowState = FormWindowState.Maximized

    End Sub

    Private Sub tsmNuevo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click

        With f_ActBarraGeneral(f_Permiso("Insertar", Variables.CENTRO_UTILIDAD, g_strConexion, dgvCentroUtilidad), ts, tsmRegistro, dgvCentroUtilidad)

            If Not .PermisoInsert Then
                Me.Dispose()
                Exit Sub

            End If

        End With
        ' Marks the register form's work as a new record; Modificar sets this flag to True before
        ' opening the same form.
        g_blnEditando = False
        frmCentroCostoRegistro.ShowDialog()
        With f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.CENTRO_UTILIDAD, g_strConexion, dgvCentroUtilidad), ts, tsmRegistro, dgvCentroUtilidad)
            If Not .PermisoSelect Then
                Me.Dispose()
            End If
        End With

    End Sub

    Private Sub tsmEliminar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        On Error GoTo L0
        With f_ActBarraGeneral(f_Permiso("Eliminar", Variables.CENTRO_UTILIDAD, g_strConexion, dgvCentroUtilidad), ts, tsmRegistro, dgvCentroUtilidad)

            If Not .PermisoDelete Then

                Me.Dispose()
                Exit Sub

            End If


        End With
        With dgvCentroUtilidad
            ' With an empty grid there is nothing to delete, and m_intRow has no row to point to.
            If .RowCount = 0 Then Exit Sub
            If MsgBox("Desea eliminar el registro seleccionado.", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question, Me.Text) = MsgBoxResult.No Then Exit Sub
            g_Tran = cn.BeginTransaction
            ' Doubling single quotes keeps the code inside the SQL literal; for example, A'1 is
            ' sent as 'A''1'.
            f_intSQL("DELETE FROM centro_costo WHERE cod_centro_costo ='" & Replace(.Rows(m_intRow).Cells("cod_centro_costo").Value.ToString, "'", "''") & "'", cn, g_Tran)
            ' The commit comes before any change to the grid, so the grid only changes once the
            ' database delete is committed.
            g_Tran.Commit()
            .Rows.RemoveAt(m_intRow)
            ' Rebinds from the database, this time sorted by nom_centro_costo.
            .DataSource = f_dsDataSet("SELECT * FROM centro_costo WHERE cod_centro_costo <> '0' ORDER BY nom_centro_costo", "centro_costo", cn)
            .DataMember = "centro_costo"
            With f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.CENTRO_UTILIDAD, g_strConexion, dgvCentroUtilidad), ts, tsmRegistro, dgvCentroUtilidad)
                If Not .PermisoSelect Then
                    Me.Dispose()
                End If
            End With


        End With

L0:
        ' Reached on success as well; DeshacerTransaccion is called on g_Tran only when f_blnError
        ' returns True.
        If f_blnError() Then DeshacerTransaccion(g_Tran)

    End Sub

    Private Sub tsmImprimir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmImprimir.Click
        On Error GoTo L0
        With f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.CENTRO_UTILIDAD, g_strConexion, dgvCentroUtilidad), ts, tsmRegistro, dgvCentroUtilidad)
            If Not .PermisoSelect Then
                Me.Dispose()
                Exit Sub
            End If
        End With
        With frmReporteNet
            Cursor.Current = Cursors.WaitCursor
            .Text = "Centro de costo"
            With .g_Reporte
                ' The report file is read from a Reportes folder under the application's
                ' directory.
                .Load(My.Application.Info.DirectoryPath & "\Reportes\centro_costo.rpt")
                ' The text is wrapped in single quotes so the formula receives it as a string
                ' literal, upper-cased.
                .DataDefinition.FormulaFields("Entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
                .DataDefinition.FormulaFields("Informacion").Text = "'" & UCase(g_strInformacion) & "'"
                ' The query has no filter, so the report also includes the code '0' rows that the
                ' grid hides.
                .SetDataSource(f_dtDataTable("SELECT * FROM  centro_costo ", g_strConexion))
            End With
            Cursor.Current = Cursors.Arrow
            .ShowDialog()
        End With
L0:
        Call f_blnError()
    End Sub

    Private Sub tsmCerrar_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Me.Close()

    End Sub

    Private Sub tsmModificar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmModificar.Click

        With f_ActBarraGeneral(f_Permiso("Actualizar", Variables.CENTRO_UTILIDAD, g_strConexion, dgvCentroUtilidad), ts, tsmRegistro, dgvCentroUtilidad)

            If Not .PermisoUpdate Then

                Me.Dispose()
                Exit Sub

            End If

        End With
        Dim dt As DataTable
        With dgvCentroUtilidad
            If .RowCount = 0 Then Exit Sub
            ' Reads the record again from the database instead of from the grid cells, quoting the
            ' code the same way as the delete does.
            dt = f_dtDataTable("SELECT * FROM centro_costo WHERE cod_centro_costo ='" & Replace(.Rows(m_intRow).Cells("cod_centro_costo").Value.ToString, "'", "''") & "'", g_strConexion)
            With frmCentroCostoRegistro
                ' If the code no longer exists, the fields are not filled, but the form still
                ' opens with g_blnEditando set to True.
                If dt.Rows.Count > 0 Then
                    ActDes(.txtCodigo, False, , "Vacio", "Vacio")
                    .txtCentro.Text = dt.Rows(0).Item("nom_centro_costo").ToString
                    .txtCodigo.Text = dt.Rows(0).Item("cod_centro_costo").ToString
                End If
                g_blnEditando = True
                .ShowDialog()
            End With

        End With

        With f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.CENTRO_UTILIDAD, g_strConexion, dgvCentroUtilidad), ts, tsmRegistro, dgvCentroUtilidad)
            ' After the dialog closes, losing the select right disposes this form.
            If Not .PermisoSelect Then Me.Dispose()
        End With
    End Sub

    Private Sub tsmSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        ' Closes mdisysconfiguracion, not just this form.
        mdisysconfiguracion.Close()
    End Sub

    Private Sub tsmRefrescar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmRefrescar.Click
        LlenarCentroUtilidad()
        With f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.CENTRO_UTILIDAD, g_strConexion, dgvCentroUtilidad), ts, tsmRegistro, dgvCentroUtilidad)
            If Not .PermisoSelect Then
                Me.Close()
            End If
        End With
    End Sub

    Private Sub frmCentroCosto_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' The toolbar is hidden on close, as it is on deactivate.
        ts.Visible = False
        Me.Dispose()

    End Sub


End Class
