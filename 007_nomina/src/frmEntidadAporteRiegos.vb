' Shows the rows of nom_entidad_aporte_arp in dgvEntidad and lets the user add, edit and delete
' them. Each action first asks f_Permiso for the relevant right, and f_ActBarraGeneral applies the
' result to the toolbar and menu. The Load event fills the grid, and Shown runs the first
' select-permission check. After that, each reactivation repeats the check and closes the form if
' the right is gone. Adding and editing go through the modal frmEntidadAporteRiegosRegistro, with
' g_blnEditando marking which mode it was opened in. Deletion runs inside a transaction on cn,
' which the error handler rolls back.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Public Class frmEntidadAporteRiegos

    ''' <summary>
    ''' Set only at the end of Shown, so the Activated handler skips its permission check on the
    ''' first activation and leaves that check to Shown.
    ''' </summary>
    Dim m_blnMostrado As Boolean
    Dim m_strSQL As String
    Dim m_strReporte As String
    ''' <summary>
    ''' Reused for every button built in VisibleMenu, so it only refers to the last one created;
    ''' each button's click is wired with AddHandler.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    Private tsbSep As ToolStripSeparator

    Private Sub frm_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        ts.Visible = False
        ' Removing the buttons on every deactivation keeps the next activation from adding a
        ' second copy of each one.
        VisibleMenu(False)
    End Sub

    Private Sub frm_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ts.Visible = True
        VisibleMenu()
        If m_blnMostrado Then
            If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.ENTIDAD_APORTE_RIESGOS, g_strConexion, dgvEntidad), ts, tsmRegistro, dgvEntidad).PermisoSelect Then Me.Close()
        End If
    End Sub

    Private Sub Llenar_Entidad_Riesgos()

        ' The label is also reached after a successful fill, so the f_blnError line runs on both
        ' the normal path and the error path.
        On Error GoTo Err_Llenar_Entidad_Riesgos
        With dgvEntidad
            .DataSource = f_dsDataSet("SELECT * FROM nom_entidad_aporte_arp ", "nom_entidad_aporte_arp", cn, Nothing)
            ' This must match the table name passed to f_dsDataSet, or the grid binds to nothing.
            .DataMember = "nom_entidad_aporte_arp"
            .Refresh()
        End With

Err_Llenar_Entidad_Riesgos:
        Dim strError As String = "" : If f_blnError(strError) Then Exit Sub

    End Sub

    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        ' Items("name") returns Nothing for a name that is not on the strip, and calling Dispose
        ' on it raises an error; Resume Next skips those errors.
        On Error Resume Next
        With ts
            If Visible Then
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
                ' Items are found by Name. Names that the Visible branch never creates, such as
                ' tsbSep2, tsbBuscar and tsbImprimir, fall through to Resume Next.
                .Items("tsbNuevo").Dispose()
                .Items("tsbSep1").Dispose()
                .Items("tsbModificar").Dispose()
                .Items("tsbEliminar").Dispose()
                .Items("tsbSep2").Dispose()
                .Items("tsbBuscar").Dispose()
                .Items("tsbSep3").Dispose()
                .Items("tsbImprimir").Dispose()
                .Items("tsbSep4").Dispose()
                .Items("tsbCerrar").Dispose()
                .Items("tsbSep5").Dispose()
            End If
            ' This runs in both branches, so the exit menu item gets its icon whether the buttons
            ' are being added or removed.
            tsmSalir.Image = My.Resources.Recursos.salir24


        End With
    End Sub

    Private Sub frm_Load(sender As Object, e As EventArgs) Handles Me.Load

        With dgvEntidad
            ' The key column stays in the grid, hidden, because the modify and delete actions read
            ' ide_entidad from the current row.
            .Columns("ide_entidad").Visible = False
            .AutoGenerateColumns = False

        End With
        Llenar_Entidad_Riesgos()
    End Sub

    Private Sub frm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' If the user has no select right, the form closes before it is maximized, and
        ' m_blnMostrado is never set.
        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.ENTIDAD_APORTE_RIESGOS, g_strConexion, dgvEntidad), ts, tsmRegistro, dgvEntidad).PermisoSelect Then Me.Close()
        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True

    End Sub

    Private Sub frm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ts.Visible = False
        Me.Dispose()
    End Sub

    Private Sub tsmNuevo_Click(sender As Object, e As EventArgs) Handles tsmNuevo.Click

        With f_ActBarraGeneral(f_Permiso("Insertar", Variables.ENTIDAD_APORTE_RIESGOS, g_strConexion, dgvEntidad), ts, tsmRegistro, dgvEntidad)
            If Not .PermisoInsert Then Exit Sub
        End With

        ' Cleared here and set to True in the modify path, which is how the two ways of opening
        ' the same dialog differ.
        g_blnEditando = False
        ' The grid is reloaded only when the dialog returns OK.
        If frmEntidadAporteRiegosRegistro.ShowDialog = Windows.Forms.DialogResult.OK Then

            Llenar_Entidad_Riesgos()

        End If

        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.ENTIDAD_APORTE_RIESGOS, g_strConexion, dgvEntidad), ts, tsmRegistro, dgvEntidad).PermisoSelect Then Me.Close()

    End Sub

    Private Sub tsmModificar_Click(sender As Object, e As EventArgs) Handles tsmModificar.Click

        On Error GoTo Err_tsmModificar_Click
        With frmEntidadAporteRiegosRegistro

            If Not f_ActBarraGeneral(f_Permiso("actualizar", Variables.ENTIDAD_APORTE_RIESGOS, g_strConexion, dgvEntidad), ts, tsmRegistro, dgvEntidad).PermisoUpdate Then Exit Sub


            Dim objDta As DataTable

            Dim strSql As String

            ' Single quotes are doubled, so O'Hara becomes 'O''Hara'. Appending "" turns a null
            ' cell into an empty string. If the grid has no current row, the error jumps to the
            ' handler.
            strSql = "SELECT * FROM nom_entidad_aporte_arp WHERE ide_entidad ='" & Replace(dgvEntidad.Item("ide_entidad", dgvEntidad.CurrentRow.Index).Value & "", "'", "''") & "'"

            objDta = f_dtDataTable(strSql, g_strConexion)

            ' When no row matches, the text boxes keep whatever they held from the previous use of
            ' the dialog.
            If objDta.Rows.Count > 0 Then

                .txtEntidad.Text = objDta.Rows(0).Item("nom_tercero")
                .txtCodigo.Text = objDta.Rows(0).Item("cod_tercero")
                .txtIdentificacion.Text = objDta.Rows(0).Item("nit_tercero")

            End If

            g_blnEditando = True

            If .ShowDialog = Windows.Forms.DialogResult.OK Then

                Llenar_Entidad_Riesgos()

            End If

        End With

        Llenar_Entidad_Riesgos()

        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.ENTIDAD_APORTE_RIESGOS, g_strConexion, dgvEntidad), ts, tsmRegistro, dgvEntidad).PermisoSelect Then Me.Close()

Err_tsmModificar_Click:
        Dim strError As String = "" : If f_blnError(strError) Then Exit Sub

    End Sub

    Private Sub tsmEliminar_Click(sender As Object, e As EventArgs) Handles tsmEliminar.Click

        On Error GoTo Err_tsmEliminar_Click

        ' Exits on an empty grid, so CurrentRow is never read when there is no row.
        If dgvEntidad.RowCount = 0 Then Exit Sub

        With f_ActBarraGeneral(f_Permiso("delete", Variables.ENTIDAD_APORTE_RIESGOS, g_strConexion, dgvEntidad), ts, tsmRegistro, dgvEntidad)
            If Not .PermisoDelete Then Exit Sub
        End With

        If MsgBox("Desea eliminar el registro seleccionado.", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, g_strApp) = MsgBoxResult.No Then Exit Sub

        ' The global g_Tran is shared with the error handler, which rolls it back if the delete
        ' fails.
        g_Tran = cn.BeginTransaction

        f_intSQL("DELETE FROM nom_entidad_aporte_arp WHERE ide_entidad ='" & Replace(dgvEntidad.Item("ide_entidad", dgvEntidad.CurrentRow.Index).Value & "", "'", "''") & "'", cn, g_Tran)
        g_Tran.Commit()

        ' The grid row is removed locally instead of requerying the table, so the displayed rows
        ' stay in their current order.
        dgvEntidad.Rows.RemoveAt(dgvEntidad.CurrentRow.Index)

        ' The Exit Sub stops only the close path. A successful permission check falls through into
        ' the handler with strError empty.
        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.ENTIDAD_APORTE_RIESGOS, g_strConexion, dgvEntidad), ts, tsmRegistro, dgvEntidad).PermisoSelect Then Me.Close() : Exit Sub

Err_tsmEliminar_Click:
        Dim strError As String = "" : If f_blnError(strError) Then f_Pausar(strError)

        ' Length is used as a Boolean, so any non-empty error text counts as true and triggers the
        ' rollback.
        If strError.Length Then
            DeshacerTransaccion(g_Tran)
        End If

    End Sub

    Private Sub tsmSalir_Click(sender As Object, e As EventArgs) Handles tsmSalir.Click
        ' Closes mdinomina rather than only this form.
        mdinomina.Close()
    End Sub

    ''' <summary>
    ''' Has no Handles clause; the toolbar button built in VisibleMenu reaches it through
    ''' AddHandler.
    ''' </summary>
    Private Sub tsmCerrar_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Private Sub tsmImprimir_Click(sender As Object, e As EventArgs)

        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.ENTIDAD_APORTE_RIESGOS, g_strConexion, dgvEntidad), ts, tsmRegistro, dgvEntidad).PermisoSelect Then Me.Close() : Exit Sub

        On Error GoTo Err_tsmImprimir_Click
        With frmReporteNet
            ' The report file is read from a Reportes folder next to the executable.
            .g_Reporte.Load(My.Application.Info.DirectoryPath & "\" & "Reportes\" & "ENTIDAD_APORTE_RIESGOS.rpt")
            ' m_strReporte becomes the Crystal record selection formula that limits which records
            ' the report prints.
            .g_Reporte.RecordSelectionFormula = m_strReporte
            Dim objRpt As ReportDocument = .g_Reporte
            Dim objDefinicion As DataDefinition
            objDefinicion = objRpt.DataDefinition
            .Text = "Auxulios"
            .ShowDialog()
        End With

Err_tsmImprimir_Click:
        Dim strError As String = "" : If f_blnError(strError) Then Exit Sub

    End Sub

End Class
