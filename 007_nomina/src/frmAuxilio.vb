''' <summary>
''' Loads the nom_auxilio rows of the current year into a grid and lets the user add, edit, delete
''' and print them, with every action gated by SqlS.f_Permiso and SqlS.f_ActBarraGeneral. Buttons
''' are put on the shared strip Variables.ts when the form is activated and disposed when it is
''' deactivated, so the strip carries only the active form's commands. Editing fills
''' frmAuxilioRegistro from a fresh query before showing it. After a dialog or a delete, the Select
''' permission is checked again and the form closes if it is gone.
''' </summary>
Public Class frmAuxilio

    ''' <summary>
    ''' Set True at the end of frm_Shown. On the first display Activated fires before Shown, so
    ''' frm_Activated skips its permission check until this flag is set.
    ''' </summary>
    Private m_blnMostrado As Boolean
    Private m_strSQL As String, m_strReporte As String
    ''' <summary>
    ''' Reused for every button VisibleMenu builds, so after a build it refers only to the last one
    ''' added (Cerrar). Clicks reach the handlers through AddHandler, not through WithEvents.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    Private tsbSep As ToolStripSeparator

    ''' <summary>
    ''' Taking the buttons off on deactivation lets another form put its own commands on the same
    ''' shared strip.
    ''' </summary>
    Private Sub frm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        Variables.ts.Visible = False
        VisibleMenu(False)
    End Sub
    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Variables.ts.Visible = True
        VisibleMenu()
        If m_blnMostrado Then
            Dim objPermisos As clsPermiso
            objPermisos = SqlS.f_Permiso("Seleccionar", ClsPG.Permiso.cAuxilio, Variables.g_strConexion, dgvAuxilio)
            ' If read permission has been lost while the form is open, the form closes on
            ' reactivation.
            If Not SqlS.f_ActBarraGeneral(objPermisos, Variables.ts, Me.tsmRegistro, Me.dgvAuxilio).PermisoSelect Then Me.Close()
        End If
    End Sub
    Private Sub Llenar_Auxilio()
        On Error GoTo L0
        With Me.dgvAuxilio
            ' Only rows whose año_auxilio equals Variables.g_intAño are loaded, and the year is
            ' concatenated into the SQL inside quotes.
            .DataSource = SqlS.f_dsDataSet("SELECT * FROM nom_auxilio WHERE año_auxilio ='" & Variables.g_intAño & "'", "nom_auxilio", Variables.cn, Nothing)
            .DataMember = "nom_auxilio"
            .Refresh()
        End With
' L0 is reached both after an error and on normal fall-through, so pg.f_blnError runs on every
' call.
L0:     Dim strError As String = ""
        pg.f_blnError(strError)
    End Sub

    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        ' Resume Next lets the removal branch continue past any name that is not on the strip. For
        ' such a name, Items.Item returns Nothing and Dispose then raises an error.
        On Error Resume Next
        With Variables.ts
            If Visible Then
                ' Each activation builds new buttons, so they must be disposed on Deactivate or
                ' the strip would collect duplicates.
                tsb = New ToolStripButton
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = My.Resources.Recursos.nuevo24
                AddHandler tsb.Click, AddressOf tsmNuevo_Click
                .Items.Add(tsb)
                ' The form's own menu items are given the same images as their strip buttons.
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
                ' Disposing a ToolStripItem also takes it out of its owner's Items collection.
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

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With Me.dgvAuxilio
            ' Columns are hidden and auto-generation is turned off before binding, so only the
            ' grid's designed columns show.
            .Columns("ide_auxilio").Visible = False
            .Columns("año_auxilio").Visible = False
            .AutoGenerateColumns = False
            Llenar_Auxilio()
        End With
    End Sub

    Private Sub frm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Dim objPermisos As clsPermiso
        objPermisos = SqlS.f_Permiso("Seleccionar", ClsPG.Permiso.cAuxilio, Variables.g_strConexion, dgvAuxilio)
        If Not SqlS.f_ActBarraGeneral(objPermisos, Variables.ts, Me.tsmRegistro, Me.dgvAuxilio).PermisoSelect Then Me.Close()
        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True
    End Sub
    Private Sub frm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Hides the shared strip so that none of this closed form's commands stays visible.
        Variables.ts.Visible = False
        Me.Dispose()
    End Sub

    Private Sub tsmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        Dim objPermisos As clsPermiso
        objPermisos = SqlS.f_Permiso("Insertar", ClsPG.Permiso.cAuxilio, Variables.g_strConexion, dgvAuxilio)
        If SqlS.f_ActBarraGeneral(objPermisos, Variables.ts, Me.tsmRegistro, Me.dgvAuxilio).PermisoInsert Then
            ' False here and True in tsmModificar_Click tell apart the two ways frmAuxilioRegistro
            ' is opened.
            Variables.g_blnEditando = False
            If frmAuxilioRegistro.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                ' The grid reloads only when the dialog returns OK.
                Llenar_Auxilio()
            End If
            ' Permission is read again after the dialog, and the form closes if Select was
            ' withdrawn meanwhile.
            objPermisos = SqlS.f_Permiso("Seleccionar", ClsPG.Permiso.cAuxilio, Variables.g_strConexion, dgvAuxilio)
            If Not SqlS.f_ActBarraGeneral(objPermisos, Variables.ts, Me.tsmRegistro, Me.dgvAuxilio).PermisoSelect Then Me.Close()
        End If
    End Sub

    Private Sub tsmModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        On Error GoTo L0

        Dim objPermisos As clsPermiso
        With frmAuxilioRegistro
            objPermisos = SqlS.f_Permiso("actualizar", ClsPG.Permiso.cAuxilio, Variables.g_strConexion, dgvAuxilio)
            If Not SqlS.f_ActBarraGeneral(objPermisos, Variables.ts, Me.tsmRegistro, Me.dgvAuxilio).PermisoUpdate Then Exit Sub

            ' The current row's id is read as text with single quotes doubled, so an id containing
            ' ' stays inside the SQL literal. If there is no current row, the error jumps to L0.
            Dim dtTable As DataTable = SqlS.f_dtDataTable("SELECT * FROM nom_auxilio WHERE ide_auxilio ='" & _
            Replace(Convert.ToString(Me.dgvAuxilio.Item("ide_auxilio", Me.dgvAuxilio.CurrentRow.Index).Value), "'", "''") & "'", Variables.g_strConexion)
            If dtTable.Rows.Count > 0 Then
                .txtNombreAuxilio.Text = dtTable.Rows(0).Item("nom_auxilio")
                ' N0 gives a whole number with group separators and N4 keeps four decimals. For
                ' example, under an en-US culture 1234567 shows as 1,234,567 and 0.08 as 0.0800.
                .txtValorAuxilio.Text = Format(pg.f_Val(dtTable.Rows(0).Item("val_auxilio")), "N0")
                .txtPorcentajeAuxilio.Text = Format(pg.f_Val(dtTable.Rows(0).Item("por_auxilio")), "N4")
                .txtSalarioDesde.Text = Format(pg.f_Val(dtTable.Rows(0).Item("sal_desde")), "N0")
                .txtSalarioHasta.Text = Format(pg.f_Val(dtTable.Rows(0).Item("sal_hasta")), "N0")
                .txtCodigoPresupuesto.Text = dtTable.Rows(0).Item("cod_cuenta_presupuesto")
                .txtCuentaPresupuesto.Text = dtTable.Rows(0).Item("nom_cuenta_presupuesto")


                .txtCodigoDebitoCausacion.Text = dtTable.Rows(0).Item("cod_cuenta_debito_causacion")
                .txtCuentaDebitoCausacion.Text = dtTable.Rows(0).Item("nom_cuenta_debito_causacion")
                .txtCodigoCreditoCausacion.Text = dtTable.Rows(0).Item("cod_cuenta_credito_causacion")
                .txtCuentaCreditoCausacion.Text = dtTable.Rows(0).Item("nom_cuenta_credito_causacion")

                .txtCodigoDebitoCausacionniif.Text = dtTable.Rows(0).Item("cod_cuenta_debito_causacion_niif")
                .txtCuentaDebitoCausacionniif.Text = dtTable.Rows(0).Item("nom_cuenta_debito_causacion_niif")
                .txtCodigoCreditoCausacionniif.Text = dtTable.Rows(0).Item("cod_cuenta_credito_causacion_niif")
                .txtCuentaCreditoCausacionniif.Text = dtTable.Rows(0).Item("nom_cuenta_credito_causacion_niif")

                ' cod_depende is passed with cboDepende to pg.f_intEncontrarObjetoLista.
                pg.f_intEncontrarObjetoLista(.cboDepende, dtTable.Rows(0).Item("cod_depende"), 0)
            End If
            Variables.g_blnEditando = True
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then Llenar_Auxilio()
        End With
        ' The grid is reloaded here whatever the dialog returned.
        Llenar_Auxilio()
        objPermisos = SqlS.f_Permiso("Seleccionar", ClsPG.Permiso.cAuxilio, Variables.g_strConexion, dgvAuxilio)
        If Not SqlS.f_ActBarraGeneral(objPermisos, Variables.ts, Me.tsmRegistro, Me.dgvAuxilio).PermisoSelect Then Me.Close()

L0:     Dim strError As String = ""
        pg.f_blnError(strError)
    End Sub

    Private Sub tsmEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        On Error GoTo L0
        ' An empty grid has no current row, so the handler stops before any permission query.
        If Me.dgvAuxilio.RowCount = 0 Then Exit Sub
        Dim objPermisos As clsPermiso
        objPermisos = SqlS.f_Permiso("delete", ClsPG.Permiso.cAuxilio, Variables.g_strConexion, dgvAuxilio)
        If SqlS.f_ActBarraGeneral(objPermisos, Variables.ts, Me.tsmRegistro, Me.dgvAuxilio).PermisoDelete Then
            ' DefaultButton2 makes No the default, so pressing Enter cancels the delete.
            If MsgBox("Desea eliminar el registro seleccionado.", vbYesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, Variables.g_strApp) = vbNo Then Exit Sub
            ' The delete runs in a transaction on Variables.cn. If the delete or the commit fails,
            ' control jumps to L0, where the rollback happens.
            Variables.g_Tran = Variables.cn.BeginTransaction
            SqlS.f_intSQL("DELETE FROM nom_auxilio WHERE ide_auxilio ='" & _
                Replace(Convert.ToString(Me.dgvAuxilio.Item("ide_auxilio", Me.dgvAuxilio.CurrentRow.Index).Value), "'", "''") & "'", Variables.cn, Variables.g_Tran)
            Variables.g_Tran.Commit()
            ' The row is removed from the grid directly, so the grid matches the table without
            ' another query.
            Me.dgvAuxilio.Rows.RemoveAt(Me.dgvAuxilio.CurrentRow.Index)

            objPermisos = SqlS.f_Permiso("Seleccionar", ClsPG.Permiso.cAuxilio, Variables.g_strConexion, dgvAuxilio)
            If Not SqlS.f_ActBarraGeneral(objPermisos, Variables.ts, Me.tsmRegistro, Me.dgvAuxilio).PermisoSelect Then
                Me.Close()
                Exit Sub
            End If
        End If
L0:     Dim strError As String = ""
        ' SqlS.DeshacerTransaccion runs on Variables.g_Tran only when f_blnError returns True. L0
        ' is also reached by fall-through after a successful commit.
        If pg.f_blnError(strError) Then SqlS.DeshacerTransaccion(Variables.g_Tran)
    End Sub

    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        ' Closes mdinomina rather than only this form.
        mdinomina.Close()
    End Sub
    Private Sub tsmCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub tsmImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim objPermisos As clsPermiso
        objPermisos = SqlS.f_Permiso("Seleccionar", ClsPG.Permiso.cAuxilio, Variables.g_strConexion, dgvAuxilio)
        If Not SqlS.f_ActBarraGeneral(objPermisos, Variables.ts, Me.tsmRegistro, Me.dgvAuxilio).PermisoSelect Then
            Me.Close()
        Else
            On Error GoTo L0
            With frmReporteNet
                ' The report is loaded from a Reportes folder next to the executable, and
                ' m_strReporte is applied as its record selection formula.
                .g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\auxilio.rpt")
                .g_Reporte.RecordSelectionFormula = m_strReporte
                Dim frm As CrystalDecisions.CrystalReports.Engine.DataDefinition = .g_Reporte.DataDefinition
                .Text = "Auxulios"
                .ShowDialog()
            End With

L0:         Dim strError As String = ""
            pg.f_blnError(strError)
        End If
    End Sub
End Class
