' Lists programs from seg_programa in one grid and, as the user moves between program rows, loads
' that program's options from seg_opcion into a second grid. Activating the form shows the shared
' toolbar on mdiMenu and attaches this form's click handlers to it; deactivating hides the toolbar
' and detaches them, so the parent's buttons act on the active form. ActivarBarra enables the
' edit, delete and print actions only while the options grid has rows, and it runs on Shown, on
' later activations, after each option load and after a delete. New and edit open
' frmOpcionRegistro modally, passing the mode through mdlVariables.g_blnEditando, and delete runs
' inside a transaction on the shared connection cn.
Imports FirebirdSql.Data.FirebirdClient
Public Class frmOpcion

#Region " OBJETOS Y VBLES "
    ''' <summary>
    ''' With True it shows the parent's buttons and adds handlers; with False it hides them and
    ''' removes the same handlers. Adding a handler twice would make it fire twice, so this relies
    ''' on Activated and Deactivate alternating. It also copies icons onto this form's own menu
    ''' items.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible as Boolean = True)
        With mdiMenu
            .tsbNuevo.Visible = Visible : tsmNuevo.Image = My.Resources.nuevo
            If Visible = True Then AddHandler .tsbNuevo.Click, AddressOf tsmNuevo_Click Else RemoveHandler .tsbNuevo.Click, AddressOf tsmNuevo_Click
            .tsbSep1.Visible = Visible
            ' The edit menu icon is taken from the parent's button image rather than from the
            ' resources.
            .tsbModificar.Visible = Visible : tsmModificar.Image = .tsbModificar.Image
            If Visible = True Then AddHandler .tsbModificar.Click, AddressOf tsmModificar_Click Else RemoveHandler .tsbModificar.Click, AddressOf tsmModificar_Click
            .tsbSep3.Visible = Visible
            .tsbEliminar.Visible = Visible : tsmEliminar.Image = My.Resources.eliminar
            If Visible = True Then AddHandler .tsbEliminar.Click, AddressOf tsmEliminar_Click Else RemoveHandler .tsbEliminar.Click, AddressOf tsmEliminar_Click
            .tsbImprimir.Visible = Visible : .tsbImprimir.Image = My.Resources.imprimir : tsmImprimir.Image = My.Resources.imprimir
            If Visible = True Then AddHandler .tsbImprimir.Click, AddressOf tsmImprimir_Click Else RemoveHandler .tsbImprimir.Click, AddressOf tsmImprimir_Click
            .tsbSep5.Visible = Visible
            .tsbRefrescar.Visible = Visible : tsmRefrescar.Image = My.Resources.refrescar
            If Visible = True Then AddHandler .tsbRefrescar.Click, AddressOf tsmRefrescar_Click Else RemoveHandler .tsbRefrescar.Click, AddressOf tsmRefrescar_Click
            .tsbSep6.Visible = Visible
            .tsbCerrar.Visible = Visible
            ' The parent's close menu item and close button both route to tsmCerrar_Click, which
            ' has no Handles clause of its own.
            If Visible = True Then AddHandler .tsmCerrarVentana.Click, AddressOf tsmCerrar_Click : AddHandler .tsbCerrar.Click, AddressOf tsmCerrar_Click Else RemoveHandler .tsmCerrarVentana.Click, AddressOf tsmCerrar_Click : RemoveHandler .tsbCerrar.Click, AddressOf tsmCerrar_Click
            tsmSalir.Image = My.Resources.salir
        End With
    End Sub
#End Region

#Region " ACTIVAR BARRA DE BOTONES "
    ''' <summary>
    ''' Everything is first reset to defaults, then the row-dependent items are recomputed. With 0
    ''' options only Nuevo and Refrescar stay enabled; with 3 options Modificar, Eliminar and
    ''' Imprimir are enabled too. Buscar is left disabled in every case.
    ''' </summary>
    Private Sub ActivarBarra()
        With ts
            .Items("tsbNuevo").Enabled = True
            .Items("tsbModificar").Enabled = False
            .Items("tsbEliminar").Enabled = False
            .Items("tsbBuscar").Enabled = False
            .Items("tsbImprimir").Enabled = False
            .Items("tsbRefrescar").Enabled = True

            .Items("tsbModificar").Enabled = dgvOpcion.RowCount > 0
            .Items("tsbEliminar").Enabled = dgvOpcion.RowCount > 0
            .Items("tsbImprimir").Enabled = dgvOpcion.RowCount > 0

            With tsmRegistro
                .DropDownItems("tsmNuevo").Enabled = True
                .DropDownItems("tsmModificar").Enabled = dgvOpcion.RowCount > 0
                .DropDownItems("tsmEliminar").Enabled = dgvOpcion.RowCount > 0
                .DropDownItems("tsmImprimir").Enabled = dgvOpcion.RowCount > 0
                .DropDownItems("tsmRefrescar").Enabled = True
            End With
        End With
    End Sub
#End Region

#Region " FORMULARIO "

    ''' <summary>
    ''' Becomes True only in Shown, so that Activated, which also fires before the first Shown, does
    ''' not compute the button state early.
    ''' </summary>
    Dim m_blnMostrado As Boolean
    Dim m_strSQL As String

    Private Sub frmOpcion_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ts.Visible = True : VisibleMenu(True)
        If m_blnMostrado = True Then ActivarBarra()
    End Sub

    Private Sub frmOpcion_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ts.Visible = False : VisibleMenu(False)
    End Sub

    Private Sub frmOpcion_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ts.Visible = False
        Me.Dispose()
    End Sub

    Private Sub frmOpcion_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only columns already defined on the grids are shown; fields returned by SELECT * that
        ' have no matching column are not added.
        dgvPrograma.AutoGenerateColumns = False
        dgvOpcion.AutoGenerateColumns = False
        LlenarPrograma()
    End Sub

    Friend Sub LlenarPrograma()
        ' Both an error and the normal end of the method reach L0, where pg.f_blnError is called.
        On Error GoTo L0
        stbTotalRegistros.Text = "Realizando búsqueda" : Application.DoEvents()
        With dgvPrograma
            .DataSource = Nothing
            .DataSource = SqlS.f_dsDataSet("SELECT * FROM seg_programa ORDER BY nom_programa", "programa", mdlVariables.cn, Nothing)
            .DataMember = "programa"
            ' When no programs are found, the method exits before L0, so pg.f_blnError is not
            ' called.
            If .RowCount = 0 Then stbTotalRegistros.Text = "No se encontraron coincidencias" : Exit Sub
            stbTotalRegistros.Text = "Total Módulos: " & FormatNumber(.RowCount, 0)
        End With
L0:     If pg.f_blnError("") = True Then Exit Sub
    End Sub

    Private Sub frmOpcion_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' The form is maximized on first display, and the flag is set after ActivarBarra so that
        ' later activations also refresh the buttons.
        ActivarBarra() : Me.WindowState = FormWindowState.Maximized : m_blnMostrado = True
    End Sub

#End Region

    Private Sub dgvPrograma_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPrograma.RowEnter
        Cursor.Current = Cursors.WaitCursor
        On Error GoTo L0
        ' Clearing the options first leaves the grid empty when the entered row has no program id.
        Me.dgvOpcion.DataSource = Nothing
        With Me.dgvPrograma
            ' The id is read from e.RowIndex, the row being entered, because during RowEnter
            ' CurrentRow may still refer to the row being left.
            If String.IsNullOrEmpty(.Item("ide_programa", e.RowIndex).Value) = False Then
                stbTotalRegistrosOpcion.Text = "Realizando búsqueda"
                ' The id is appended to the filter text, so id 4 gives "WHERE ide_programa =4".
                dgvOpcion.DataSource = SqlS.f_dsDataSet("SELECT * FROM seg_opcion WHERE ide_programa =" & .Item("ide_programa", e.RowIndex).Value, "opcion", mdlVariables.cn, Nothing)
                dgvOpcion.DataMember = "opcion"
                ' This branch calls ActivarBarra itself because Exit Sub skips the call below.
                If dgvOpcion.RowCount = 0 Then stbTotalRegistrosOpcion.Text = "No se encontraron coincidencias" : ActivarBarra() : Exit Sub
                stbTotalRegistrosOpcion.Text = "Total opciones: " & FormatNumber(Me.dgvOpcion.RowCount, 0)
            End If
        End With
        ActivarBarra()
L0:     If pg.f_blnError("") = True Then Exit Sub
    End Sub

    Private Sub tsmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        '------------------------------------------------
        'Abre el formulario ingreso de opciones LIBRES
        '------------------------------------------------
        mdlVariables.g_blnEditando = False
        With frmOpcionRegistro
            ' Preselects the current program in the dialog's combo. The RowCount check keeps
            ' CurrentRow from being read on an empty grid.
            If Me.dgvPrograma.RowCount > 0 Then pg.f_intEncontrarObjetoLista(.cboPrograma, Me.dgvPrograma.Rows(Me.dgvPrograma.CurrentRow.Index).Cells("ide_programa").Value, 0)
            .ShowDialog()
        End With
    End Sub

    Private Sub tsmModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        '-----------------------------------------------
        'Ejecuta la modificacion del registro
        '-----------------------------------------------
        If dgvOpcion.RowCount = 0 Then Exit Sub
        Dim l_dtbDatos As DataTable
        ' Re-reads the selected option by id through the connection string g_strConexion rather
        ' than the open connection cn.
        l_dtbDatos = SqlS.f_dtDataTable("SELECT * FROM seg_opcion WHERE ide_opcion = " & dgvOpcion.Rows(dgvOpcion.CurrentRow.Index).Cells("ide_opcion").Value.ToString, mdlVariables.g_strConexion)
        With frmOpcionRegistro
            ' If the option is no longer found, the dialog is not shown and nothing changes.
            If l_dtbDatos.Rows.Count > 0 Then
                pg.Des(.cboPrograma)
                pg.f_intEncontrarObjetoLista(.cboPrograma, l_dtbDatos.Rows(0)("ide_programa"), 0)

                pg.Des(.txtIdeOpcion) : .txtIdeOpcion.Text = l_dtbDatos.Rows(0)("ide_opcion")
                '-- LLENA LA OPCION
                .txtOpcion.Text = l_dtbDatos.Rows(0)("nom_opcion")
                '-- EDITA
                mdlVariables.g_blnEditando = True
                ' The dialog opens in edit mode with the program, id and name already filled from
                ' the re-read row.
                .ShowDialog()
            End If
        End With
    End Sub

    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        '----------------------------------------------
        'Cierra el menú principal
        '----------------------------------------------
        mdiMenu.Close()
    End Sub

    Private Sub tsmImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmImprimir.Click
    End Sub

    Private Sub tsmEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        '-----------------------------------------------
        'Elimina el registro seleccionado de la bd
        '-----------------------------------------------
        If Me.dgvOpcion.RowCount = 0 Then Exit Sub
        ' DefaultButton2 makes No the default answer; choosing No leaves the record untouched.
        If MsgBox("Desea eliminar el registro seleccionado? ", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Application.Info.ProductName) = MsgBoxResult.No Then Exit Sub
        ' The transaction is kept in mdlVariables.g_Tran on the shared connection cn, which is
        ' also the handle passed to the rollback helper below.
        mdlVariables.g_Tran = cn.BeginTransaction
        SqlS.f_intSQL("DELETE FROM seg_opcion WHERE ide_opcion  =" & dgvOpcion.Rows(dgvOpcion.CurrentRow.Index).Cells("ide_opcion").Value, cn, mdlVariables.g_Tran)
        mdlVariables.g_Tran.Commit()
        ' After the commit the row is removed from the grid without requerying. ActivarBarra then
        ' recomputes the buttons, so deleting the last option disables edit, delete and print.
        dgvOpcion.Rows.RemoveAt(Me.dgvOpcion.CurrentRow.Index)
        ActivarBarra()
        If pg.f_blnError("") = True Then SqlS.DeshacerTransaccion(mdlVariables.g_Tran) : Exit Sub
    End Sub

    ''' <summary>
    ''' Reached only through the handlers VisibleMenu attaches while this form is active.
    ''' </summary>
    Private Sub tsmCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '---------------------------------------
        'Cierra el formulario activo
        '---------------------------------------
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reloads the program list, which is then bound again from scratch.
    ''' </summary>
    Private Sub tsmRefrescar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmRefrescar.Click
        '-------------------------------------------------------------
        'Refresca la lista de programas
        '------------------------------------------------------------
        LlenarPrograma()
    End Sub

#Region " INDICADOR NUMERICO DE REGISTRO "

    Private Sub dgvPrograma_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPrograma.CellEnter
        ' CurrentRow.Index is zero-based, so the third of 12 rows shows "Programa: 3 de 12".
        stbRegistroXdeY.Text = "Programa: " & FormatNumber(dgvPrograma.CurrentRow.Index + 1, 0) & " de " & FormatNumber(dgvPrograma.RowCount, 0)
    End Sub

    ''' <summary>
    ''' Clears the position indicator once focus leaves the program grid.
    ''' </summary>
    Private Sub dgvPrograma_Leave(sender As Object, e As EventArgs) Handles dgvPrograma.Leave
        stbRegistroXdeY.Text = ""
    End Sub

    Private Sub dgvPrograma_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles dgvPrograma.CurrentCellDirtyStateChanged
        With Me.dgvPrograma
            ' Commits a cell as soon as it becomes dirty, so the bound data gets the value at once
            ' instead of when the cell is left.
            If .IsCurrentCellDirty = True Then .CommitEdit(DataGridViewDataErrorContexts.Commit)
        End With
    End Sub

    Private Sub dgvOpcion_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvOpcion.CellEnter
        ' Same position indicator for options, for example "Opciones: 1 de 5" on the first of five
        ' rows.
        stbRegistroXdeY.Text = "Opciones: " & FormatNumber(dgvOpcion.CurrentRow.Index + 1, 0) & " de " & FormatNumber(dgvOpcion.RowCount, 0)
    End Sub

    Private Sub dgvOpcion_Leave(sender As Object, e As EventArgs) Handles dgvOpcion.Leave
        stbRegistroXdeY.Text = ""
    End Sub

    Private Sub dgvOpcion_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles dgvOpcion.CurrentCellDirtyStateChanged
        With Me.dgvOpcion
            ' Commits option cell edits immediately, as for the program grid.
            If .IsCurrentCellDirty = True Then .CommitEdit(DataGridViewDataErrorContexts.Commit)
        End With
    End Sub

#End Region

#Region " MOVIMIENTOS DEL SPLITTER "

    Private Sub splitContainer1_SplitterMoved(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles SplitContainer1.SplitterMoved
        ' Restores the default cursor once the splitter drag ends.
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub splitContainer1_SplitterMoving(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterCancelEventArgs) Handles SplitContainer1.SplitterMoving
        ' Shows the vertical-move cursor while the splitter is being dragged.
        Cursor.Current = Cursors.NoMoveVert
    End Sub

#End Region

End Class
