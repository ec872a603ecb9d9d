' Lists the seg_programa rows in a grid, sorted by nom_programa, and wires this form's handlers
' into the shared mdiMenu toolbar while it is the active child. Activated attaches the handlers
' and Deactivate detaches them through VisibleMenu, so only the focused form answers those
' buttons. New and Modify open frmProgramaRegistro as a dialog, with g_blnEditando telling the two
' paths apart. Delete runs inside a transaction and then reloads the grid. m_blnMostrado stays
' False until Shown runs, so toolbar enabling waits until the first display.
Imports FirebirdSql.Data.FirebirdClient
Imports SySObjects.SqlDb.ColumnDataGridView

Public Class frmPrograma
    ''' <summary>
    ''' False until frmPrograma_Shown has run. Activated fires before Shown on the first display, so
    ''' Activated skips ActivarBarra until this is set.
    ''' </summary>
    Dim m_blnMostrado As Boolean
    Dim m_strSQL As String

    ''' <summary>
    ''' Shows or hides the mdiMenu buttons and attaches or detaches this form's click handlers.
    ''' AddHandler does not check for an existing subscription, so calls with True and False must
    ''' alternate. A second True in a row would make each click run the handler twice.
    ''' </summary>
    Private Sub VisibleMenu(Optional Visible As Boolean = True)
        With mdiMenu
            .tsbNuevo.Visible = Visible
            tsmNuevo.Image = My.Resources.nuevo
            .tsbNuevo.Image = My.Resources.nuevo
            If Visible = True Then AddHandler .tsbNuevo.Click, AddressOf tsmNuevo_Click Else RemoveHandler .tsbNuevo.Click, AddressOf tsmNuevo_Click

            .tsbSep1.Visible = Visible
            .tsbModificar.Visible = Visible
            ' Copies the image from the toolbar button instead of loading one from resources.
            tsmModificar.Image = .tsbModificar.Image
            If Visible = True Then AddHandler .tsbModificar.Click, AddressOf tsmModificar_Click Else RemoveHandler .tsbModificar.Click, AddressOf tsmModificar_Click

            .tsbSep3.Visible = Visible
            .tsbEliminar.Visible = Visible
            tsmEliminar.Image = My.Resources.eliminar
            If Visible = True Then AddHandler .tsbEliminar.Click, AddressOf tsmEliminar_Click Else RemoveHandler .tsbEliminar.Click, AddressOf tsmEliminar_Click

            .tsbImprimir.Visible = Visible
            tsmImprimir.Image = My.Resources.imprimir
            If Visible = True Then AddHandler .tsbImprimir.Click, AddressOf tsmImprimir_Click Else RemoveHandler .tsbImprimir.Click, AddressOf tsmImprimir_Click

            .tsbSep5.Visible = Visible
            .tsbRefrescar.Visible = Visible
            tsmRefrescar.Image = My.Resources.refrescar
            If Visible = True Then AddHandler .tsbRefrescar.Click, AddressOf tsmRefrescar_Click Else RemoveHandler .tsbRefrescar.Click, AddressOf tsmRefrescar_Click

            .tsbSep6.Visible = Visible
            .tsbCerrar.Visible = Visible
            ' The window-menu item and the toolbar button share one handler, so both are attached
            ' or detached together.
            If Visible = True Then
                AddHandler .tsmCerrarVentana.Click, AddressOf tsmCerrar_Click
                AddHandler .tsbCerrar.Click, AddressOf tsmCerrar_Click
            Else
                RemoveHandler .tsmCerrarVentana.Click, AddressOf tsmCerrar_Click
                RemoveHandler .tsbCerrar.Click, AddressOf tsmCerrar_Click
            End If
            tsmSalir.Image = My.Resources.salir
        End With
    End Sub

    ''' <summary>
    ''' Sets default states first, then overrides Modify, Delete and Print by row count. With 0 rows
    ''' only New and Refresh stay enabled. tsbBuscar is never enabled here. Items are looked up by
    ''' name, and an unknown name returns Nothing, so renaming a button makes its line throw.
    ''' </summary>
    Private Sub ActivarBarra()
        With ts
            .Items("tsbNuevo").Enabled = True
            .Items("tsbModificar").Enabled = False
            .Items("tsbEliminar").Enabled = False
            .Items("tsbBuscar").Enabled = False
            .Items("tsbImprimir").Enabled = False
            .Items("tsbRefrescar").Enabled = True

            .Items("tsbModificar").Enabled = dgvPrograma.RowCount > 0
            .Items("tsbEliminar").Enabled = dgvPrograma.RowCount > 0
            .Items("tsbImprimir").Enabled = dgvPrograma.RowCount > 0
        End With

        'Con el mainmenu1
        With tsmRegistro
            ' Applies the same enable rules to the drop-down menu items, so the menu and the
            ' toolbar stay consistent.
            .DropDownItems("tsmNuevo").Enabled = True
            .DropDownItems("tsmModificar").Enabled = dgvPrograma.RowCount > 0
            .DropDownItems("tsmEliminar").Enabled = dgvPrograma.RowCount > 0
            .DropDownItems("tsmImprimir").Enabled = dgvPrograma.RowCount > 0
            .DropDownItems("tsmRefrescar").Enabled = True
        End With
    End Sub
    Private Sub frmPrograma_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ts.Visible = True
        VisibleMenu()
        ' On the first activation this is skipped, because frmPrograma_Shown calls ActivarBarra
        ' itself.
        If m_blnMostrado = True Then ActivarBarra()
    End Sub
    Private Sub frmPrograma_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        ts.Visible = False 'Le hacemos invisible la barra para que muestre la de otro formulario
        VisibleMenu(False)
    End Sub
    Private Sub frmPrograma_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ts.Visible = False 'Le hacemos invisible la barra para que muestre la de otro formulario
        Me.Dispose()
    End Sub
    Private Sub frmPrograma_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Only the designer-defined columns show. Cells are later read by column name, for example
        ' "ide_programa".
        dgvPrograma.AutoGenerateColumns = False
        Call LlenarPrograma()
    End Sub
    ''' <summary>
    ''' Reloads the whole table on every call, replacing the grid's data source, and updates the
    ''' status text with the row count.
    ''' </summary>
    Friend Sub LlenarPrograma()
        On Error GoTo L0
        With dgvPrograma
            .DataSource = SqlS.f_dsDataSet("SELECT * FROM seg_programa ORDER BY nom_programa", "programa", cn, Nothing)
            ' The DataMember must match the table name passed to f_dsDataSet, "programa", or the
            ' grid binds to no rows.
            .DataMember = "programa"
        End With

        If dgvPrograma.RowCount = 0 Then
            stbTotalRegistros.Text = "No se encontraron coincidencias"
            Exit Sub
        Else
            ' FormatNumber with 0 decimals applies culture digit grouping, for example 1234 as
            ' "1,234" under a comma-grouping culture.
            stbTotalRegistros.Text = "Total registros: " & FormatNumber(dgvPrograma.RowCount, 0)
        End If
L0:
        pg.f_blnError("")
    End Sub
    Private Sub frmPrograma_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Call ActivarBarra()
        Me.WindowState = FormWindowState.Maximized
        ' Set after ActivarBarra so that later Activated events refresh the toolbar.
        m_blnMostrado = True
    End Sub
    Private Sub tsmNuevo_Click(sender As Object, e As EventArgs) Handles tsmNuevo.Click
        ' Set False here and True in tsmModificar_Click before the same dialog opens, which marks
        ' the dialog as creating a record.
        g_blnEditando = False
        frmProgramaRegistro.ShowDialog()
    End Sub
    Private Sub tsmModificar_Click(sender As Object, e As EventArgs) Handles tsmModificar.Click
        If dgvPrograma.RowCount = 0 Then Exit Sub
        ' Re-reads the selected record by id instead of using grid values. CLng forces a numeric
        ' value before concatenation, so id 7 gives "... WHERE ide_programa = 7".
        Dim dtRegistro As DataTable = SqlS.f_dtDataTable("SELECT * FROM seg_programa WHERE ide_programa = " & CLng(dgvPrograma.Rows(dgvPrograma.CurrentRow.Index).Cells("ide_programa").Value), g_strConexion)
        With frmProgramaRegistro
            ' If the id no longer exists, no dialog opens and the flag is left unchanged.
            If dtRegistro.Rows.Count > 0 Then
                .txtIdePrograma.Text = dtRegistro.Rows(0).Item("ide_programa")
                pg.Des(.txtIdePrograma)
                .txtPrograma.Text = dtRegistro.Rows(0).Item("nom_programa")
                g_blnEditando = True
                .ShowDialog()
            End If
        End With
    End Sub
    Private Sub tsmSalir_Click(sender As Object, e As EventArgs) Handles tsmSalir.Click
        mdiMenu.Close()
    End Sub
    Private Sub tsmImprimir_Click(sender As Object, e As EventArgs) Handles tsmImprimir.Click

    End Sub
    Private Sub tsmEliminar_Click(sender As Object, e As EventArgs) Handles tsmEliminar.Click
        If dgvPrograma.RowCount = 0 Then Exit Sub
        ' vbDefaultButton2 makes No the default answer, and answering No leaves the record
        ' untouched.
        If MsgBox("Desea eliminar el registro seleccionado? ", MsgBoxStyle.Question + MsgBoxStyle.YesNo + vbDefaultButton2, My.Application.Info.ProductName) = vbNo Then Exit Sub

        On Error GoTo L0
        ' The rollback at L0 only runs when pg.f_blnError returns True.
        g_Tran = cn.BeginTransaction
        SqlS.f_intSQL("DELETE FROM seg_programa WHERE ide_programa  =" & CLng(dgvPrograma.Rows(dgvPrograma.CurrentRow.Index).Cells("ide_programa").Value), cn, g_Tran)
        g_Tran.Commit()
        ' Once the commit succeeds, errors go to L1, so no rollback is tried on a committed
        ' transaction.
        On Error GoTo L1
        dgvPrograma.Rows.RemoveAt(dgvPrograma.CurrentRow.Index)
        With dgvPrograma
            ' Rebinding from the database replaces the row removed above with the stored data, now
            ' without the deleted record.
            .DataSource = SqlS.f_dsDataSet("SELECT * FROM seg_programa ORDER BY nom_programa", "programa", cn, Nothing)
            .DataMember = "programa"
        End With
        ' Re-evaluates the buttons, since the delete may leave zero rows.
        ActivarBarra()
        Exit Sub
L0:
        If pg.f_blnError("") = True Then
            SqlS.DeshacerTransaccion(g_Tran)
        End If
        Exit Sub
L1:
        pg.f_blnError("")
    End Sub
    ''' <summary>
    ''' Has no Handles clause, so it runs only while VisibleMenu has attached it to mdiMenu.
    ''' </summary>
    Private Sub tsmCerrar_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub
    Private Sub tsmRefrescar_Click(sender As Object, e As EventArgs) Handles tsmRefrescar.Click
        LlenarPrograma()
    End Sub
    Private Sub dgvPrograma_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPrograma.CellEnter
        ' Index is zero-based, so the third of 10 rows shows "Registro: 3 de 10".
        stbRegistroXdeY.Text = "Registro: " & FormatNumber(dgvPrograma.CurrentRow.Index + 1, 0) & " de " & FormatNumber(dgvPrograma.RowCount, 0)
    End Sub
    Private Sub dgvPrograma_Leave(sender As Object, e As EventArgs) Handles dgvPrograma.Leave
        stbRegistroXdeY.Text = ""
    End Sub
    ''' <summary>
    ''' Commits each pending edit as soon as the cell turns dirty, so the bound value updates
    ''' without waiting for the cell to lose focus.
    ''' </summary>
    Private Sub dgvPrograma_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles dgvPrograma.CurrentCellDirtyStateChanged
        With dgvPrograma
            If .IsCurrentCellDirty Then .CommitEdit(DataGridViewDataErrorContexts.Commit)
        End With
    End Sub
End Class
