''' <summary>
''' Shows the rows of nom_entidad_aporte_salud in a grid and lets the user add, edit or delete them,
''' with each action first checked against SqlS permissions for Variables.ENTIDAD_APORTE_SALUD.
''' While the form is active it adds its own buttons to the shared toolstrip Variables.ts, and it
''' removes them when it deactivates. Adding and editing go through the
''' frmEntidadAporteSaludRegistro dialog, and the global Variables.g_blnEditando tells that dialog
''' which mode it is in. After an action the select permission is checked again, and the form closes
''' if that permission is denied.
''' </summary>
Public Class frmEntidadAporteSalud
    ''' <summary>
    ''' Set only at the end of frm_Shown, after that handler's own permission check, so
    ''' frm_Activated skips the check on the first activation, which comes before Shown.
    ''' </summary>
    Private m_blnMostrado As Boolean 'Indica si ya se mostro el form(Para que no se demore en cargar).
    Private m_strSQL As String
    Private m_strReporte As String
    Private WithEvents tsb As ToolStripButton
    Private tsbSep As ToolStripSeparator
    Private Sub frm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ' Pairs with frm_Activated, so the shared toolstrip shows this form's buttons only while
        ' this form is active.
        Variables.ts.Visible = False

        VisibleMenu(False)
    End Sub

    'Permiso para ejecutar el proceso.

    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Variables.ts.Visible = True

        VisibleMenu(True)

        If m_blnMostrado Then
            ' Repeats the select permission check every time the user returns to the form, so a
            ' permission removed meanwhile closes it.
            If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.ENTIDAD_APORTE_SALUD, Variables.g_strConexion, dgvEntidad), Variables.ts, tsmRegistro, dgvEntidad).PermisoSelect Then
                Me.Close()
            End If
        End If
    End Sub

    Private Sub Llenar_Entidad_Salud()
        On Error GoTo L0
        With dgvEntidad
            ' Binds the whole table again on each call, so every refresh reloads all rows from the
            ' database.
            .DataSource = SqlS.f_dsDataSet("SELECT * FROM nom_entidad_aporte_salud ", "nom_entidad_aporte_salud", Variables.cn)
            .DataMember = "nom_entidad_aporte_salud"
            .Refresh()
        End With

        Exit Sub
L0:
        ' Any load error is handed to pg.f_blnError, and the grid keeps whatever it held before.
        Call pg.f_blnError()
    End Sub

    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        ' When removing buttons, each name not found on the toolstrip raises an error that this
        ' skips, so the later removals still run.
        On Error Resume Next
        With Variables.ts
            If (Visible = True) Then

                'Nuevo
                tsb = New ToolStripButton
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = My.Resources.Recursos.nuevo24
                AddHandler tsb.Click, AddressOf tsmNuevo_Click
                .Items.Add(tsb)
                tsmNuevo.Image = My.Resources.Recursos.nuevo24

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep1"
                .Items.Add(tsbSep)

                'Modificar
                tsb = New ToolStripButton
                tsb.Name = "tsbModificar"
                tsb.Text = "Modificar"
                tsb.Image = My.Resources.Recursos.modificar24
                AddHandler tsb.Click, AddressOf tsmModificar_Click
                .Items.Add(tsb)
                tsmModificar.Image = My.Resources.Recursos.modificar24

                'Eliminar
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

                'Cerrar
                tsb = New ToolStripButton
                tsb.Name = "tsbCerrar"
                tsb.Text = "Cerrar"
                tsb.Image = My.Resources.Recursos.cerrar24
                AddHandler tsb.Click, AddressOf tsmCerrar_Click
                .Items.Add(tsb)
            Else
                ' These names must match the Name values given above, because the removal looks
                ' items up by name.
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
        With Me.dgvEntidad
            ' The column must already exist in the designer, and turning off auto-generation keeps
            ' the binding in Llenar_Entidad_Salud from adding extra columns.
            .Columns.Item("ide_entidad").Visible = False
            .AutoGenerateColumns = False
        End With
        Call Llenar_Entidad_Salud()
    End Sub

    Private Sub frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Runs once after the form first appears; a denied select permission closes the form
        ' before it is maximized or marked as shown.
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.ENTIDAD_APORTE_SALUD, Variables.g_strConexion, dgvEntidad), Variables.ts, tsmRegistro, dgvEntidad).PermisoSelect Then
            Me.Close()
        End If

        Me.WindowState = FormWindowState.Maximized

        m_blnMostrado = True
    End Sub

    'Cerrar el formulario.
    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Variables.ts.Visible = False

        ' Disposing here means the next time the form is opened, a new instance is created.
        Me.Dispose()
    End Sub

    'Insertar un nuevo registro.
    Private Sub tsmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Insertar", Variables.ENTIDAD_APORTE_SALUD, Variables.g_strConexion, dgvEntidad), Variables.ts, tsmRegistro, dgvEntidad).PermisoInsert Then Exit Sub
        ' False puts frmEntidadAporteSaludRegistro in insert mode; the grid reloads only when the
        ' dialog returns OK.
        Variables.g_blnEditando = False

        If frmEntidadAporteSaludRegistro.ShowDialog() = DialogResult.OK Then
            Call Llenar_Entidad_Salud()
        End If
        ' Checked even when the dialog was cancelled, so a permission lost during the dialog still
        ' closes the form.
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.ENTIDAD_APORTE_SALUD, Variables.g_strConexion, dgvEntidad), Variables.ts, tsmRegistro, dgvEntidad).PermisoSelect Then
            Me.Close()
        End If
    End Sub

    'Modificar el registro seleccionado.
    Private Sub tsmModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        On Error GoTo L0

        Dim dtbRegistro As DataTable
        With frmEntidadAporteSaludRegistro

            If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("actualizar", Variables.ENTIDAD_APORTE_SALUD, Variables.g_strConexion, dgvEntidad), Variables.ts, tsmRegistro, dgvEntidad).PermisoUpdate Then Exit Sub
            ' The selected row's ide_entidad becomes a quoted SQL literal with each single quote
            ' doubled, so a value such as O'B is sent as 'O''B'. With no current row, the error
            ' jumps to L0.
            dtbRegistro = SqlS.f_dtDataTable("SELECT * FROM nom_entidad_aporte_salud WHERE ide_entidad ='" & Replace(dgvEntidad.Item("ide_entidad", dgvEntidad.CurrentRow.Index).Value & "", "'", "''") & "'", Variables.g_strConexion)

            ' If no record matches, the dialog still opens in edit mode with whatever text its
            ' boxes already hold.
            If dtbRegistro.Rows.Count > 0 Then

                .txtEntidad.Text = dtbRegistro.Rows(0)("nom_tercero")
                .txtCodigo.Text = dtbRegistro.Rows(0)("cod_tercero")
                .txtIdentificacion.Text = dtbRegistro.Rows(0)("nit_tercero")

            End If
            ' True tells the registration dialog to update the existing record instead of
            ' inserting a new one.
            Variables.g_blnEditando = True
            If .ShowDialog = DialogResult.OK Then
                Call Llenar_Entidad_Salud()
            End If
        End With
        ' Reloads the grid after the dialog whatever its result, so the list matches the database.
        Call Llenar_Entidad_Salud()
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.ENTIDAD_APORTE_SALUD, Variables.g_strConexion, dgvEntidad), Variables.ts, tsmRegistro, dgvEntidad).PermisoSelect Then
            Me.Close()
        End If
        Exit Sub
L0:
        Call pg.f_blnError()
    End Sub

    'Eliminar el registro seleccionado.
    Private Sub tsmEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        On Error GoTo L0
        ' An empty grid has no current row to delete, so the method returns before checking
        ' permissions.
        If dgvEntidad.RowCount = 0 Then Exit Sub

        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("delete", Variables.ENTIDAD_APORTE_SALUD, Variables.g_strConexion, dgvEntidad), Variables.ts, tsmRegistro, dgvEntidad).PermisoDelete Then Exit Sub

        If MsgBox("Desea eliminar el registro seleccionado.", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Variables.g_strApp) = MsgBoxResult.Yes Then

            ' The transaction runs on the shared connection Variables.cn and is kept in
            ' Variables.g_Tran so the error handler can reach it.
            Variables.g_Tran = Variables.cn.BeginTransaction
            SqlS.f_intSQL("DELETE FROM nom_entidad_aporte_salud WHERE ide_entidad ='" & Replace(dgvEntidad.Item("ide_entidad", dgvEntidad.CurrentRow.Index).Value & "", "'", "''") & "'", Variables.cn, Variables.g_Tran)
            Variables.g_Tran.Commit()

            ' Removes the row locally after the commit instead of reloading the table, and it uses
            ' the same current row whose key was deleted.
            dgvEntidad.Rows.RemoveAt(dgvEntidad.CurrentRow.Index)
            If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.ENTIDAD_APORTE_SALUD, Variables.g_strConexion, dgvEntidad), Variables.ts, tsmRegistro, dgvEntidad).PermisoSelect Then
                Me.Close()
            End If

        End If
        Exit Sub
L0:
        ' When pg.f_blnError returns True, the open transaction is passed to
        ' SqlS.DeshacerTransaccion.
        If pg.f_blnError() Then Call SqlS.DeshacerTransaccion(Variables.g_Tran)
    End Sub

    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        ' Closes the main MDI window, not just this form.
        mdinomina.Close()
    End Sub

    ''' <summary>
    ''' Has no Handles clause; it is attached only to the toolstrip's Cerrar button by VisibleMenu.
    ''' </summary>
    Private Sub tsmCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub tsmImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.ENTIDAD_APORTE_SALUD, Variables.g_strConexion, dgvEntidad), Variables.ts, tsmRegistro, dgvEntidad).PermisoSelect Then
            Me.Close()
            Exit Sub
        End If
        On Error GoTo L0
        With frmReporteNet
            .g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\ENTIDAD_APORTE_SALUD.rpt")
            ' Filters the report with whatever text m_strReporte holds when this runs.
            .g_Reporte.RecordSelectionFormula = m_strReporte
            Dim rf = .g_Reporte.DataDefinition
            .Text = "Auxulios"
            .ShowDialog()
        End With
        Exit Sub
L0:
        Call pg.f_blnError()
    End Sub

End Class
