' Shows the rows of table nom_salario_minimo in grid dgvsalario and lets the user add, change,
' delete, refresh and print them. Before each action, SqlS.f_Permiso looks up the permission of
' Variables.CARGO for that action. The result goes through SqlS.f_ActBarraGeneral, which updates
' toolbar ts and menu tsmRegistro, and the returned flags decide whether the action runs or the
' form closes or is disposed. The shared toolbar ts gets this form's buttons on Activated and
' loses them on Deactivate. RowEnter keeps the selected index in m_intRow, which delete and modify
' read to find the key. Add and modify open frmsalarioRegistro modally after setting
' g_blnEditando.
Imports System.Data.SqlClient
Imports FirebirdSql.Data.FirebirdClient
Public Class frmsalario
    Dim m_strSQL As String
    ''' <summary>
    ''' Index of the last row entered in the grid, set by dgvsalario_RowEnter; tsmEliminar_Click and
    ''' tsmModificar_Click use it to read the selected key.
    ''' </summary>
    Dim m_intRow As Integer
    ''' <summary>
    ''' Stays False until frmsalario_Shown has run, so frmsalario_Activated skips its permission
    ''' check on the first activation, which Shown already covers.
    ''' </summary>
    Dim m_blnMostrado As Boolean
    ''' <summary>
    ''' Reused for every button VisibleMenu creates, so after a call it refers only to the last one;
    ''' clicks reach the handlers through AddHandler, not through WithEvents.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    Private tsbSep As ToolStripSeparator

    ''' <summary>
    ''' With True, appends buttons and separators to ts, wires each button to the same handler as
    ''' its menu item and copies the icon to that item; with False, disposes the toolbar items by
    ''' name. On Error Resume Next lets each remaining step run when an earlier one raises an error.
    ''' Activated and Deactivate call it in pairs, so each activation adds one set of items.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        On Error Resume Next
        With ts
            If Visible = True Then
                tsb = New ToolStripButton
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = My.Resources.Recurso.nuevo24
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
                AddHandler tsb.Click, AddressOf tsmCerrar_Click
                .Items.Add(tsb)
            Else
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
        End With
        ' Runs in both branches, so the Salir menu icon is set on every call.
        tsmSalir.Image = My.Resources.Recurso.salir24
    End Sub
    ''' <summary>
    ''' Checks select permission and stops before loading when it is denied; otherwise it reloads
    ''' the grid and asks for the permission again so the bar matches the new rows.
    ''' </summary>
    Sub Refrescar()
        Dim l_Permiso As clsPermiso

        l_Permiso = SqlS.f_Permiso("Seleccionar", Variables.CARGO, g_strConexion, dgvsalario)
        l_Permiso = SqlS.f_ActBarraGeneral(l_Permiso, ts, tsmRegistro, dgvsalario)
        If l_Permiso.PermisoSelect = False Then Exit Sub
        LLenarsalario()

        l_Permiso = SqlS.f_Permiso("Seleccionar", Variables.CARGO, g_strConexion, dgvsalario)
        l_Permiso = SqlS.f_ActBarraGeneral(l_Permiso, ts, tsmRegistro, dgvsalario)
        If l_Permiso.PermisoSelect = False Then
        End If
    End Sub

    ''' <summary>
    ''' Hides the shared toolbar and removes this form's items when another form takes focus;
    ''' frmsalario_Activated adds them again.
    ''' </summary>
    Private Sub frmsalario_Deactivate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        ts.Visible = False
        Call VisibleMenu(False)
    End Sub

    Private Sub frmsalario_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With dgvsalario
            ' Only the designer columns are shown, so column names used later, such as
            ' ide_salario_minimo, must exist among them.
            .AutoGenerateColumns = False
        End With
        Call LLenarsalario()
    End Sub
    Private Sub LLenarsalario()
        ' Errors jump to l0, and the normal path falls through to l0 too, so f_blnError runs after
        ' every load.
        On Error GoTo l0
        With dgvsalario
            ' The query orders rows by ide_salario_minimo; DataMember selects the table named in
            ' the same call from the returned DataSet.
            .DataSource = SqlS.f_dsDataSet("SELECT * FROM nom_salario_minimo ORDER BY ide_salario_minimo", "nom_salario_minimo", cn, Nothing)
            .DataMember = "nom_salario_minimo"
            .Refresh()
        End With
l0:
        Dim resp As String = ""
        f_blnError(resp)
    End Sub
    Private Sub frmsalario_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Dim l_Permiso As clsPermiso

        With ts
            .Visible = True
            Call VisibleMenu()
            ' On the first activation Shown has not run yet, so the check is left to
            ' frmsalario_Shown.
            If m_blnMostrado = True Then
                l_Permiso = SqlS.f_Permiso("Seleccionar", Variables.CARGO, g_strConexion, dgvsalario)
                l_Permiso = SqlS.f_ActBarraGeneral(l_Permiso, ts, tsmRegistro, dgvsalario)
                If l_Permiso.PermisoSelect = False Then Me.Close()
            End If
        End With

    End Sub
    Private Sub dgvsalario_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvsalario.RowEnter
        ' For example, entering the third row sets m_intRow to 2.
        m_intRow = e.RowIndex
    End Sub
    Private Sub frmsalario_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim l_Permiso As clsPermiso

        l_Permiso = SqlS.f_Permiso("Seleccionar", Variables.CARGO, g_strConexion, dgvsalario)
        l_Permiso = SqlS.f_ActBarraGeneral(l_Permiso, ts, tsmRegistro, dgvsalario)
        ' Disposes the form when select is denied; the two lines after it still run.
        If l_Permiso.PermisoSelect = False Then Me.Dispose()

        m_blnMostrado = True
        Me.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub frmsalario_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ts.Visible = False
        ' The form is disposed on close, so the next opening works with a new instance.
        Me.Dispose()
    End Sub

    Private Sub tsmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        Dim l_Permiso As clsPermiso

        ' Without insert permission the whole form is disposed, not only the action skipped.
        l_Permiso = SqlS.f_Permiso("Insertar", Variables.CARGO, g_strConexion, dgvsalario)
        l_Permiso = SqlS.f_ActBarraGeneral(l_Permiso, ts, tsmRegistro, dgvsalario)
        If l_Permiso.PermisoInsert = False Then
            Me.Dispose()
            Exit Sub
        End If

        ' False marks the dialog as an insert; tsmModificar_Click sets True.
        g_blnEditando = False
        frmsalarioRegistro.ShowDialog()

        l_Permiso = SqlS.f_Permiso("Seleccionar", Variables.CARGO, g_strConexion, dgvsalario)
        l_Permiso = SqlS.f_ActBarraGeneral(l_Permiso, ts, tsmRegistro, dgvsalario)
        If l_Permiso.PermisoSelect = False Then Me.Dispose()
    End Sub

    Private Sub tsmEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        On Error GoTo l0
        Dim l_Permiso As clsPermiso

        l_Permiso = SqlS.f_Permiso("Eliminar", Variables.CARGO, g_strConexion, dgvsalario)
        l_Permiso = SqlS.f_ActBarraGeneral(l_Permiso, ts, tsmRegistro, dgvsalario)
        If l_Permiso.PermisoDelete = False Then
            Me.Dispose()
            Exit Sub
        End If
        ' With an empty grid there is no key to delete, so this exits before asking for
        ' confirmation.
        If dgvsalario.RowCount = 0 Then Exit Sub
        ' DefaultButton2 makes No the default, so pressing Enter cancels the delete.
        If MsgBox("Desea eliminar el registro seleccionado.", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, My.Application.Info.ProductName) = vbNo Then Exit Sub

        ' The transaction is kept in global g_Tran so the handler at l0 can roll it back after an
        ' error.
        g_Tran = cn.BeginTransaction

        ' Single quotes in the key are doubled so the value stays inside the SQL literal; a key
        ' O'1 becomes 'O''1'.
        SqlS.f_intSQL("DELETE FROM nom_salario_minimo WHERE ide_salario_minimo ='" & dgvsalario.Rows(m_intRow).Cells("ide_salario_minimo").Value.ToString.Replace("'", "''") & "'", cn, g_Tran)

        g_Tran.Commit()
        ' The row is removed from the grid and then the whole table is bound again, ordered as in
        ' LLenarsalario.
        dgvsalario.Rows.RemoveAt(m_intRow)

        With dgvsalario
            .DataSource = SqlS.f_dsDataSet("SELECT * FROM nom_salario_minimo ORDER BY ide_salario_minimo", "nom_salario_minimo", cn, Nothing)
            .DataMember = "nom_salario_minimo"
        End With

        l_Permiso = SqlS.f_Permiso("Seleccionar", Variables.CARGO, g_strConexion, dgvsalario)
        l_Permiso = SqlS.f_ActBarraGeneral(l_Permiso, ts, tsmRegistro, dgvsalario)
        If l_Permiso.PermisoSelect = False Then Me.Dispose()
' Reached on success and on error; only when f_blnError returns True is the transaction undone
' through SqlS.DeshacerTransaccion.
l0:
        Dim resp As String = ""
        If f_blnError(resp) = True Then
            SqlS.DeshacerTransaccion(g_Tran)
        End If
    End Sub

    Private Sub tsmImprimir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmImprimir.Click
        Dim l_Permiso As clsPermiso

        l_Permiso = SqlS.f_Permiso("Seleccionar", Variables.CARGO, g_strConexion, dgvsalario)
        l_Permiso = SqlS.f_ActBarraGeneral(l_Permiso, ts, tsmRegistro, dgvsalario)
        ' The permission check runs before On Error GoTo l0, so an error there is not handled by
        ' l0.
        If l_Permiso.PermisoSelect = False Then Exit Sub
        On Error GoTo l0
        With frmReporteNet
            Cursor.Current = Cursors.WaitCursor
            .Text = "Salario Minimo"
            With .g_Reporte
                ' The report file is read from the Reportes folder under the application folder.
                .Load(My.Application.Info.DirectoryPath & "\Reportes\salario_minimo.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
                ' The text is upper-cased and wrapped in single quotes so the formula field holds
                ' a string literal.
                .DataDefinition.FormulaFields.Item("Entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
                .DataDefinition.FormulaFields.Item("Informacion").Text = "'" & UCase(g_strInformacion) & "'"
                ' Unlike the grid, the report gets the unsorted table, fetched through
                ' g_strConexion rather than cn.
                .SetDataSource(SqlS.f_dtDataTable("SELECT * FROM  nom_salario_minimo ", g_strConexion))
            End With
            Cursor.Current = Cursors.Arrow
            ' The cursor is reset before the modal report window opens, since ShowDialog blocks
            ' until it closes.
            .ShowDialog()
        End With
l0:
        Dim resp As String = ""
        f_blnError(resp)
    End Sub

    Private Sub tsmModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        Dim ldt_Cargo As DataTable
        Dim l_Permiso As clsPermiso

        l_Permiso = SqlS.f_Permiso("Actualizar", Variables.CARGO, g_strConexion, dgvsalario)
        l_Permiso = SqlS.f_ActBarraGeneral(l_Permiso, ts, tsmRegistro, dgvsalario)
        If l_Permiso.PermisoUpdate = False Then
            Me.Dispose()
            Exit Sub
        End If
        If dgvsalario.RowCount = 0 Then Exit Sub

        ' Reloads the selected row from the database by key, quoted the same way as in the delete.
        ldt_Cargo = SqlS.f_dtDataTable("SELECT * FROM nom_salario_minimo WHERE ide_salario_minimo ='" & dgvsalario.Rows(m_intRow).Cells("ide_salario_minimo").Value.ToString.Replace("'", "''") & "'", g_strConexion)

        With frmsalarioRegistro
            ' When no row matches, the dialog still opens with g_blnEditando True but without
            ' filled values.
            If ldt_Cargo.Rows.Count > 0 Then
                ActDes(.txtCodigo, False, Nothing, "Vacio", "Vacio")
                .txtCodigo.Text = ldt_Cargo.Rows(0).Item("ide_salario_minimo").ToString
                ' Column año_salario_minimo goes to txtCargo and val_salario_minimo to txtnivel.
                .txtCargo.Text = ldt_Cargo.Rows(0).Item("año_salario_minimo").ToString
                .txtnivel.Text = ldt_Cargo.Rows(0).Item("val_salario_minimo").ToString
            End If
            g_blnEditando = True
            .ShowDialog()
        End With
        ' The grid is reloaded after the dialog closes so it shows the saved changes.
        LLenarsalario()

        l_Permiso = SqlS.f_Permiso("Seleccionar", Variables.CARGO, g_strConexion, dgvsalario)
        l_Permiso = SqlS.f_ActBarraGeneral(l_Permiso, ts, tsmRegistro, dgvsalario)
        If l_Permiso.PermisoSelect = False Then Me.Dispose()
    End Sub
    ''' <summary>
    ''' Has no Handles clause; only the toolbar button created in VisibleMenu is wired to it.
    ''' </summary>
    Private Sub tsmCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        ' Closes mdisysconfiguracion rather than this form.
        mdisysconfiguracion.Close()
    End Sub

    Private Sub tsmRefrescar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmRefrescar.Click
        ' Unlike Refrescar, this reloads before checking select permission.
        LLenarsalario()
        Dim l_Permiso As clsPermiso
        l_Permiso = SqlS.f_Permiso("Seleccionar", Variables.CARGO, g_strConexion, dgvsalario)
        l_Permiso = SqlS.f_ActBarraGeneral(l_Permiso, ts, tsmRegistro, dgvsalario)
        If l_Permiso.PermisoSelect = False Then Me.Close()
    End Sub

    Private Sub dgvsalario_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvsalario.CellContentClick

    End Sub
End Class
