' Shows the overtime records (table nom_horasextras) for the current year g_intAño in a grid, and
' lets the user add, edit or delete them. The shared toolbar ts gets this form's buttons when the
' form is activated and loses them when it is deactivated; each button runs the same handler as
' its menu item. Each action first checks the user's rights through SqlS.f_Permiso and then
' SqlS.f_ActBarraGeneral. After the action it checks select permission again and closes the form
' if that right is gone. Add and edit open the default instance of frmhorasextrasRegistro, with
' the shared flag g_blnEditando set beforehand to tell the two cases apart.
Imports SySObjects

Public Class frmhorasextras

#Region "Declaraciones"
    ''' <summary>
    ''' Set True only at the end of Shown, so Activated skips its permission check on the first
    ''' display, where Shown does the check itself.
    ''' </summary>
    Private m_blnMostrado As Boolean
    Private m_strSQL, m_strReporte As String
    ''' <summary>
    ''' Reused for every button VisibleMenu creates, so it ends up holding only the last one
    ''' (Cerrar); clicks reach the handlers through AddHandler, not through this field.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    Private tsbSep As ToolStripSeparator
#End Region
    ''' <summary>
    ''' The toolbar ts is shared, so this form's buttons are taken off whenever another form takes
    ''' focus.
    ''' </summary>
    Private Sub frm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ts.Visible = False
        VisibleMenu(False)
    End Sub
    ''' <summary>
    ''' Rebuilds this form's buttons on ts each time the form is activated, then rechecks select
    ''' permission once the form has been shown.
    ''' </summary>
    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ts.Visible = True
        VisibleMenu(True)

        If m_blnMostrado Then
                Dim Permiso As clsPermiso = SqlS.f_Permiso("Seleccionar", Variables.BONIFICACION, g_strConexion,
                                                       dgvBonificacion)
                    Permiso = SqlS.f_ActBarraGeneral(Permiso, Variables.ts, tsmRegistro, dgvBonificacion)
                If Permiso.PermisoSelect = False Then Close()
        End If
    End Sub
    Private Sub Llenar_Bonificacion()

        ' Label L0 is reached both after an error and on normal completion, so pg.f_blnError runs
        ' on every call.
        On Error GoTo L0

        With dgvBonificacion
            ' The year is joined into the query as a quoted string literal, and the grid is
            ' rebound to a new DataSet on every call, so edits made elsewhere appear after each
            ' reload.
            .DataSource = SqlS.f_dsDataSet("SELECT * FROM nom_horasextras WHERE año_horasextras ='" & g_intAño & "'", "nom_horasextras", cn, Nothing)
            .DataMember = "nom_horasextras"
            .Refresh()
        End With
L0: Dim strError As String = "" : pg.f_blnError(strError)

    End Sub
    ''' <summary>
    ''' Builds the Nuevo, Modificar, Eliminar and Cerrar buttons when Visible is True, and disposes
    ''' items by name when it is False.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)

        ' Resume Next lets each Dispose in the False branch run even when an earlier name is not
        ' present on the strip.
        On Error Resume Next

        With ts
            If Visible Then
                'Insertar nuevo
                tsb = New ToolStripButton
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = My.Resources.Recursos.nuevo24
                ' Toolbar buttons reuse the menu handlers, so the toolbar and the menu follow the
                ' same permission checks.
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
                'Cerrar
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
                ' Items are found by the Name given at creation, so renaming a button in the True
                ' branch requires the same change here.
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
            ' The Salir menu image is set in both branches.
            tsmSalir.Image = My.Resources.Recursos.salir24
        End With

    End Sub
    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        With dgvBonificacion
            ' The columns already exist from the designer before binding. With AutoGenerateColumns
            ' off, rebinding keeps those columns, so the key and year columns stay hidden.
            .Columns("ide_horasextras").Visible = False
            .Columns("año_horasextras").Visible = False
            .AutoGenerateColumns = False
        End With
        Llenar_Bonificacion()

    End Sub
    Private Sub frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
            Dim Permiso As clsPermiso = SqlS.f_Permiso("Seleccionar", Variables.BONIFICACION, g_strConexion,
                                                   dgvBonificacion)
                Permiso = SqlS.f_ActBarraGeneral(Permiso, Variables.ts, tsmRegistro, dgvBonificacion)
            If Permiso.PermisoSelect = False Then Close()
        ' These lines run even if Close was called just above.
        WindowState = FormWindowState.Maximized
        m_blnMostrado = True
    End Sub
    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ts.Visible = False
        ' Disposes the form once it has closed, so the next time it opens it is a new instance.
        MyBase.Dispose()
    End Sub
    Private Sub tsmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
            Dim Permiso As clsPermiso = SqlS.f_Permiso("Insertar", Variables.BONIFICACION, g_strConexion,
                                                   dgvBonificacion)

                Permiso = SqlS.f_ActBarraGeneral(Permiso, Variables.ts, tsmRegistro, dgvBonificacion)

            If Permiso.PermisoInsert Then
                ' Clearing the shared flag marks this dialog session as an insert; Modificar sets
                ' it True before opening the same dialog.
                g_blnEditando = False

                If frmhorasextrasRegistro.ShowDialog = Windows.Forms.DialogResult.OK Then Llenar_Bonificacion()

                ' Permissions are read again after the dialog closes, and the form closes if
                ' select permission has been lost.
                Permiso = SqlS.f_Permiso("Seleccionar", Variables.BONIFICACION, g_strConexion,
                                         dgvBonificacion)
                    Permiso = SqlS.f_ActBarraGeneral(Permiso, Variables.ts, tsmRegistro, dgvBonificacion)
                If Permiso.PermisoSelect Then
                Else : Close()
                End If
            End If

    End Sub
    ''' <summary>
    ''' Reads the selected record again from the database by ide_horasextras and copies its fields
    ''' into the dialog before showing it.
    ''' </summary>
    Private Sub tsmModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        On Error GoTo L0

        Dim frm As frmhorasextrasRegistro = frmhorasextrasRegistro
            Dim Permiso As clsPermiso = SqlS.f_Permiso("actualizar", Variables.BONIFICACION, g_strConexion,
                                                    dgvBonificacion)
                Permiso = SqlS.f_ActBarraGeneral(Permiso, Variables.ts, tsmRegistro, dgvBonificacion)
            If Permiso.PermisoUpdate = False Then Exit Sub

            ' If the grid has no current row, this line raises an error and control jumps to L0.
            Dim tbl As DataTable = SqlS.f_dtDataTable("SELECT * FROM nom_horasextras WHERE ide_horasextras ='" &
                                                      dgvBonificacion.Item("ide_horasextras", dgvBonificacion.CurrentRow.Index).Value & "'", g_strConexion)

            If tbl.Rows.Count > 0 Then
                'traemos todos los resultados
                With frm
                    .txtNombreBonificacion.Text = tbl.Rows(0)("nom_horasextras")
                    ' Money fields are shown with N0 and the percentage with N4; under a culture
                    ' that uses comma grouping, 1500000 becomes "1,500,000" and 0.25 becomes
                    ' "0.2500".
                    .txtValorBonificacion.Text = Format(pg.f_Val(tbl.Rows(0)("val_horasextras")), "N0")
                    .txtPorcentajeBonificacion.Text = Format(pg.f_Val(tbl.Rows(0)("por_horasextras")), "N4")
                    .txtSalarioDesde.Text = Format(pg.f_Val(tbl.Rows(0)("sal_desde")), "N0")
                    .txtSalarioHasta.Text = Format(pg.f_Val(tbl.Rows(0)("sal_hasta")), "N0")
                    .txtCodigoPresupuesto.Text = tbl.Rows(0)("cod_cuenta_presupuesto")
                    .txtCuentaPresupuesto.Text = tbl.Rows(0)("nom_cuenta_presupuesto")
                    .txtCodigoDebitoCausacion.Text = tbl.Rows(0)("cod_cuenta_debito_causacion")
                    .txtCuentaDebitoCausacion.Text = tbl.Rows(0)("nom_cuenta_debito_causacion")
                    .txtCodigoCreditoCausacion.Text = tbl.Rows(0)("cod_cuenta_credito_causacion")
                    .txtCuentaCreditoCausacion.Text = tbl.Rows(0)("nom_cuenta_credito_causacion")

                    .txtCodigoDebitoCausacionniif.Text = tbl.Rows(0)("cod_cuenta_debito_causacion_niif")
                    .txtCuentaDebitoCausacionniif.Text = tbl.Rows(0)("nom_cuenta_debito_causacion_niif")
                    .txtCodigoCreditoCausacionniif.Text = tbl.Rows(0)("cod_cuenta_credito_causacion_niif")
                    .txtCuentaCreditoCausacionniif.Text = tbl.Rows(0)("nom_cuenta_credito_causacion_niif")

                    'encontramos cod_depende
                    pg.f_intEncontrarObjetoLista(.cboDepende, tbl.Rows(0)("cod_depende"), 0)


                End With
            End If
            g_blnEditando = True
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then Llenar_Bonificacion()
            frm = Nothing


            ' The grid is reloaded here whatever the dialog returned, and then permissions are
            ' read again.
            Llenar_Bonificacion()
            Permiso = SqlS.f_Permiso("Seleccionar", Variables.BONIFICACION, g_strConexion, dgvBonificacion)
                Permiso = SqlS.f_ActBarraGeneral(Permiso, Variables.ts, tsmRegistro, dgvBonificacion)

            If Permiso.PermisoSelect = False Then Close()
L0: Dim strError As String = "" : pg.f_blnError(strError)

    End Sub
    Private Sub tsmEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click

        On Error GoTo L0

        ' An empty grid has no row to delete, so the method returns before the permission query
        ' runs.
        If dgvBonificacion.RowCount = 0 Then Exit Sub

            Dim Permiso As clsPermiso = SqlS.f_Permiso("delete", Variables.BONIFICACION, g_strConexion,
                                                   dgvBonificacion)

                Permiso = SqlS.f_ActBarraGeneral(Permiso, Variables.ts, tsmRegistro, dgvBonificacion)
            If Permiso.PermisoDelete = False Then Exit Sub
            ' vbDefaultButton2 makes No the default answer, so pressing Enter does not delete.
            If MsgBox("Desea eliminar el registro seleccionado.", vbQuestion + vbYesNo + vbDefaultButton2,
                g_strApp) = vbNo Then Exit Sub

            ' The DELETE runs on connection cn inside the shared transaction g_Tran. If it fails,
            ' the handler at L0 rolls that transaction back.
            g_Tran = cn.BeginTransaction
            SqlS.f_intSQL("DELETE FROM nom_horasextras WHERE ide_horasextras ='" & dgvBonificacion.Item("ide_horasextras", dgvBonificacion.CurrentRow.Index).Value & "'",
                      cn, g_Tran)
            g_Tran.Commit()

            'actualizamos grilla
            dgvBonificacion.Rows.RemoveAt(dgvBonificacion.CurrentRow.Index)

            Permiso = SqlS.f_Permiso("Seleccionar", Variables.BONIFICACION, g_strConexion,
                                     dgvBonificacion)
                Permiso = SqlS.f_ActBarraGeneral(Permiso, Variables.ts, tsmRegistro, dgvBonificacion)

            If Permiso.PermisoSelect = False Then Close() : Exit Sub
L0: Dim strError As String = ""
        ' DeshacerTransaccion runs only when pg.f_blnError returns True for a raised error.
        If pg.f_blnError(strError) Then SqlS.DeshacerTransaccion(g_Tran)
    End Sub
    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        ' Salir closes the parent form mdinomina, not just this window.
        mdinomina.Close()
    End Sub
    ''' <summary>
    ''' Has no Handles clause; only the toolbar Cerrar button reaches it, through AddHandler.
    ''' </summary>
    Private Sub tsmCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Close()
    End Sub
    ''' <summary>
    ''' Has no Handles clause and no AddHandler, so this form's code never calls it.
    ''' </summary>
    Private Sub tsmImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Dim Permiso As clsPermiso = SqlS.f_Permiso("Seleccionar", Variables.BONIFICACION, g_strConexion,
                                                   dgvBonificacion)
                Permiso = SqlS.f_ActBarraGeneral(Permiso, Variables.ts, tsmRegistro, dgvBonificacion)
            If Permiso.PermisoSelect = False Then Close() : Exit Sub
            'si se tienen permisos al menos de selección cargamos los datos

            On Error GoTo L0
            With frmReporteNet
                ' The report file is loaded from the Reportes folder beside the application, and
                ' m_strReporte is passed as its record selection formula before the viewer is
                ' shown as a modal dialog.
                .g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\BONIFICACION.rpt")
                .g_Reporte.RecordSelectionFormula = m_strReporte
                Dim rf As CrystalDecisions.CrystalReports.Engine.DataDefinition = .g_Reporte.DataDefinition
                .Text = "Auxulios"
                .ShowDialog()
            End With
L0: Dim strError As String = "" : pg.f_blnError(strError)

    End Sub

    Private Sub dgvBonificacion_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvBonificacion.CellContentClick

    End Sub


End Class
