''' <summary>
''' Shows the nom_horasextras rows for year g_intAño in dgvBonificacion and lets the user add, edit
''' or delete them, with edits going through the frmhorasextrasRegistro dialog. Each time the form
''' is activated it adds its own buttons to the strip ts, and each time it is deactivated it
''' disposes them. frm_Shown runs the first Seleccionar permission check and sets m_blnMostrado, and
''' every later activation repeats that check. The add, edit and delete actions each check their own
''' permission first, refresh the toolbar with a Seleccionar check afterwards, and close the form if
''' that check fails.
''' </summary>
Public Class frmhorasextras
    ''' <summary>
    ''' Set only at the end of frm_Shown, so the Activated event that fires before Shown skips the
    ''' permission check and the check is not run twice on opening.
    ''' </summary>
    Dim m_blnMostrado As Boolean
    Dim m_strSQL As String
    Dim m_strReporte As String

    ''' <summary>
    ''' Reused for every created button, so after VisibleMenu it holds only the last one; clicks are
    ''' wired with AddHandler rather than through this field.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    Dim tsbSep As ToolStripSeparator

    ''' <summary>
    ''' Removing the buttons here, and rebuilding them in Activated, keeps repeated activations from
    ''' stacking duplicate buttons on ts.
    ''' </summary>
    Private Sub frm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ts.Visible = False
        VisibleMenu(False)
    End Sub

    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ts.Visible = True
        VisibleMenu()

        If m_blnMostrado = True Then
            If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.BONIFICACION, g_strConexion, dgvBonificacion), ts, tsmRegistro, dgvBonificacion).PermisoSelect = False Then Me.Close() 'Establece la configuración de la BD y barra de botones
        End If
    End Sub

    Private Sub Llenar_Bonificacion()
        ' Errors jump to L0, and a successful run also falls through to L0, so pg.f_blnError runs
        ' on both paths.
        On Error GoTo L0
        With dgvBonificacion
            .DataSource = SqlS.f_dsDataSet("SELECT * FROM nom_horasextras WHERE año_horasextras ='" & g_intAño & "'", "nom_horasextras", cn)
            ' Must match the table name passed to f_dsDataSet, or the grid binds to nothing.
            .DataMember = "nom_horasextras"
            .Refresh()
        End With

L0: pg.f_blnError()
    End Sub

    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        ' In the removal branch, a name that matches no item makes that Dispose call fail, and
        ' execution moves on to the next line, so the items that are present are still disposed.
        On Error Resume Next
        With ts

            If Visible = True Then
                tsb = New ToolStripButton
                ' The Else branch finds each item again by this Name, so the two lists of names
                ' must agree.
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = My.Resources.Recursos.nuevo24
                AddHandler tsb.Click, AddressOf tsmNuevo_Click
                .Items.Add(tsb)
                tsmNuevo.Image = My.Resources.Recursos.nuevo24

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep1"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbModificar"
                tsb.Text = "Modificar"
                tsb.Image = My.Resources.Recursos.modificar24
                AddHandler tsb.Click, AddressOf tsmModificar_Click
                .Items.Add(tsb)
                tsmModificar.Image = My.Resources.Recursos.modificar24

                tsb = New ToolStripButton
                tsb.Name = "tsbEliminar"
                tsb.Text = "Eliminar"
                tsb.Image = My.Resources.Recursos.eliminar24
                AddHandler tsb.Click, AddressOf tsmEliminar_Click
                .Items.Add(tsb)
                tsmEliminar.Image = My.Resources.Recursos.eliminar24

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep4"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbCerrar"
                tsb.Text = "Cerrar"
                tsb.Image = My.Resources.Recursos.cerrar24
                AddHandler tsb.Click, AddressOf tsmCerrar_Click
                .Items.Add(tsb)

            Else
                ' Disposing a ToolStripItem also removes it from the strip's Items.
                .Items.Item("tsbNuevo").Dispose()
                .Items.Item("tsbSep1").Dispose()
                .Items.Item("tsbModificar").Dispose()
                .Items.Item("tsbEliminar").Dispose()
                .Items.Item("tsbSep2").Dispose()
                .Items.Item("tsbBuscar").Dispose()
                .Items.Item("tsbSep3").Dispose()
                .Items.Item("tsbImprimir").Dispose()
                .Items.Item("tsbSep4").Dispose()
                .Items.Item("tsbCerrar").Dispose()
                .Items.Item("tsbSep5").Dispose()
            End If

            tsmSalir.Image = My.Resources.Recursos.salir24

        End With
    End Sub

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        With dgvBonificacion
            ' These columns must already exist from the designer, because Load has no error
            ' handler. Turning off AutoGenerateColumns keeps the binding from adding a column for
            ' every table field.
            .Columns.Item("ide_horasextras").Visible = False
            .Columns.Item("año_horasextras").Visible = False
            .AutoGenerateColumns = False
        End With

        Llenar_Bonificacion()
    End Sub

    Private Sub frm_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.BONIFICACION, g_strConexion, dgvBonificacion), ts, tsmRegistro, dgvBonificacion).PermisoSelect = False Then Me.Close() 'Establece la configuración de la BD y barra de botones
        ' If the permission check above closes the form, the maximize still runs on the closing
        ' form.
        Me.WindowState = FormWindowState.Maximized                                          'Establece el estado de la ventana
        m_blnMostrado = True
    End Sub

    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ts.Visible = False
        Me.Dispose()
    End Sub

    Private Sub tsmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Insertar", Variables.BONIFICACION, g_strConexion, dgvBonificacion), ts, tsmRegistro, dgvBonificacion).PermisoInsert = False Then Exit Sub

        ' Clears the shared flag so that a True left by an earlier edit does not carry over to
        ' this new record.
        g_blnEditando = False
        If frmhorasextrasRegistro.ShowDialog = Windows.Forms.DialogResult.OK Then Llenar_Bonificacion()
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.BONIFICACION, g_strConexion, dgvBonificacion), ts, tsmRegistro, dgvBonificacion).PermisoSelect = False Then Me.Close()
    End Sub

    Private Sub tsmModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        On Error GoTo L0
        Dim dt As DataTable, sSQL As String

        With frmhorasextrasRegistro
            If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("actualizar", Variables.BONIFICACION, g_strConexion, dgvBonificacion), ts, tsmRegistro, dgvBonificacion).PermisoUpdate = False Then Exit Sub
            ' With no current row, CurrentRow is Nothing and the error jumps to L0. The key is
            ' quoted into the SQL text as a string.
            sSQL = "SELECT * FROM nom_horasextras WHERE ide_horasextras ='" & dgvBonificacion.Item("ide_horasextras", dgvBonificacion.CurrentRow.Index).Value & "'"
            dt = SqlS.f_dtDataTable(sSQL, g_strConexion)

            ' If no row matches, the dialog still opens in edit mode, showing whatever its text
            ' boxes held before.
            If dt.Rows.Count > 0 Then
                .txtNombreBonificacion.Text = dt.Rows(0)("nom_horasextras")
                ' N0 prints group separators and no decimals, so 1500 shows as "1,500" with a
                ' comma separator; the percentage uses N4, so 0.5 shows as "0.5000".
                .txtValorBonificacion.Text = Format(pg.f_Val(dt.Rows(0)("val_horasextras")), "N0")
                .txtPorcentajeBonificacion.Text = Format(pg.f_Val(dt.Rows(0)("por_horasextras")), "N4")
                .txtSalarioDesde.Text = Format(pg.f_Val(dt.Rows(0)("sal_desde")), "N0")
                .txtSalarioHasta.Text = Format(pg.f_Val(dt.Rows(0)("sal_hasta")), "N0")
                .txtCodigoPresupuesto.Text = dt.Rows(0)("cod_cuenta_presupuesto")
                .txtCuentaPresupuesto.Text = dt.Rows(0)("nom_cuenta_presupuesto")
                .txtCodigoDebitoCausacion.Text = dt.Rows(0)("cod_cuenta_debito_causacion")
                .txtCuentaDebitoCausacion.Text = dt.Rows(0)("nom_cuenta_debito_causacion")
                .txtCodigoCreditoCausacion.Text = dt.Rows(0)("cod_cuenta_credito_causacion")
                .txtCuentaCreditoCausacion.Text = dt.Rows(0)("nom_cuenta_credito_causacion")
                ' Selects the entry in cboDepende that matches cod_depende.
                pg.f_intEncontrarObjetoLista(.cboDepende, dt.Rows(0)("cod_depende"), 0)
            End If

            g_blnEditando = True
            ' The grid is reloaded here when the dialog returns OK, and again just below
            ' regardless of the result.
            If .ShowDialog = Windows.Forms.DialogResult.OK Then Llenar_Bonificacion()
        End With

        Llenar_Bonificacion()
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.BONIFICACION, g_strConexion, dgvBonificacion), ts, tsmRegistro, dgvBonificacion).PermisoSelect = False Then Me.Close() 'Vuelve habilitar la barra de botones

' The successful path falls through here too, so pg.f_blnError runs after every edit.
L0:     pg.f_blnError()
    End Sub

    Private Sub tsmEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        On Error GoTo L0

        Dim sSQL As String

        ' An empty grid has no current row to delete, so the method returns before any permission
        ' prompt.
        If dgvBonificacion.RowCount = 0 Then Exit Sub
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("delete", Variables.BONIFICACION, g_strConexion, dgvBonificacion), ts, tsmRegistro, dgvBonificacion).PermisoDelete = False Then Exit Sub
        If MsgBox("Desea eliminar el registro seleccionado.", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp) = MsgBoxResult.No Then Exit Sub

        ' The delete and its commit share g_Tran, so any failure before Commit is rolled back at
        ' L0.
        g_Tran = cn.BeginTransaction()

        sSQL = "DELETE FROM nom_horasextras WHERE ide_horasextras ='" & dgvBonificacion.Item("ide_horasextras", dgvBonificacion.CurrentRow.Index).Value & "'"
        SqlS.f_intSQL(sSQL, cn, g_Tran)
        g_Tran.Commit()

        ' Removes the row locally instead of reloading from the database, which keeps the grid in
        ' step without a new query.
        dgvBonificacion.Rows.RemoveAt(dgvBonificacion.CurrentRow.Index)

        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.BONIFICACION, g_strConexion, dgvBonificacion), ts, tsmRegistro, dgvBonificacion).PermisoSelect = False Then
            Me.Close()
            Exit Sub
        End If

' Rollback happens only when f_blnError reports an error; after a successful commit execution also
' reaches this line.
L0:     If pg.f_blnError() = True Then SqlS.DeshacerTransaccion(g_Tran)
    End Sub

    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        ' Closes mdinomina rather than just this form.
        mdinomina.Close()
    End Sub

    ''' <summary>
    ''' Attached to the Cerrar toolbar button through AddHandler in VisibleMenu.
    ''' </summary>
    Private Sub tsmCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub tsmImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Runs before On Error is set, so a failure in this check is not sent to L0.
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.BONIFICACION, g_strConexion, dgvBonificacion), ts, tsmRegistro, dgvBonificacion).PermisoSelect = False Then
            Me.Close()
            Exit Sub
        End If

        On Error GoTo L0
        With frmReporteNet
            ' The report file is looked up in a Reportes folder under the application directory.
            .g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\BONIFICACION.rpt")
            .g_Reporte.RecordSelectionFormula = m_strReporte

            With .g_Reporte.DataDefinition
            End With

            .Text = "Auxulios"
            .ShowDialog()
        End With

L0:     pg.f_blnError()
    End Sub

    Private Sub dgvBonificacion_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvBonificacion.CellContentClick

    End Sub
End Class
