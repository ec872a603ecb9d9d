''' <summary>
''' Shows the incentive records for the year in g_intAño in a grid and lets the user add, edit and
''' delete them from toolbar buttons and menu items that share handlers. Activated builds the
''' toolbar buttons and Deactivate disposes them by name, so they exist only while this form is
''' active. Each action first asks f_ActBarraGeneral, fed by f_Permiso, for the matching permission,
''' and afterwards rechecks the select permission, closing the form if it is denied. Adds and edits
''' open frmIncentivoRegistro, with g_blnEditando telling new from edit, and Llenar_Incentivo
''' reloads the grid when that dialog returns OK.
''' </summary>
Public Class frmIncentivo
    ''' <summary>
    ''' Set at the end of frm_Shown, so Activated only rechecks the select permission once Shown has
    ''' done the first check.
    ''' </summary>
    Dim m_blnMostrado As Boolean
    Dim m_strSQL As String
    ''' <summary>
    ''' Passed to the report as its record selection formula when printing.
    ''' </summary>
    Dim m_strReporte As String
    ''' <summary>
    ''' Reused for every button VisibleMenu creates, so it ends up holding the last one (Cerrar);
    ''' each button gets its own AddHandler.
    ''' </summary>
    Dim WithEvents tsb As ToolStripButton
    Dim tsbSep As ToolStripSeparator

    Private Sub frm_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        ' Buttons are disposed here and created again in Activated, so the two handlers must stay
        ' paired or buttons would pile up on the strip.
        ts.Visible = False
        VisibleMenu(False)
    End Sub

    Private Sub frm_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ts.Visible = True
        VisibleMenu()
        If m_blnMostrado Then
            ' Runs on every later return to the form, so a permission withdrawn meanwhile closes
            ' it.
            If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.INCENTIVO, g_strConexion, dgvIncentivo), ts, tsmRegistro, dgvIncentivo).PermisoSelect Then Close()
        End If
    End Sub
    Private Sub Llenar_Incentivo()
        On Error GoTo L0
        With dgvIncentivo
            ' Rows are filtered by the year as quoted text; the table name given here must match
            ' the DataMember set next, or the grid binds to nothing.
            .DataSource = f_dsDataSet("SELECT * FROM nom_incentivo WHERE año_incentivo ='" & g_intAño & "'", "nom_incentivo", cn, Nothing)
            .DataMember = "nom_incentivo"
            .Refresh()
        End With
' The normal path and any error both arrive here, so f_blnError runs on every call.
L0:
        Dim strError As String = ""
        f_blnError(strError)
    End Sub
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        ' Any failing step is skipped and the next one still runs.
        On Error Resume Next
        With ts
            If Visible Then
                tsb = New ToolStripButton
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = My.Resources.Recursos.nuevo24
                ' Each button reuses the matching menu item's click handler, so toolbar and menu
                ' run the same code.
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
                ' Items are found by the Name given when they were added, not by position.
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
            ' Runs on both showing and hiding.
            tsmSalir.Image = My.Resources.Recursos.salir24
        End With
    End Sub
    Private Sub frm_Load(sender As Object, e As EventArgs) Handles Me.Load
        With dgvIncentivo
            ' Key and year columns are hidden, and AutoGenerateColumns is turned off before
            ' Llenar_Incentivo binds, so only the designer's columns appear.
            .Columns(ide_incentivo.Name).Visible = False
            .Columns(año_incentivo.Name).Visible = False
            .AutoGenerateColumns = False
        End With
        Llenar_Incentivo()
    End Sub

    Private Sub frm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' First permission check; without select rights the form closes.
        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.INCENTIVO, g_strConexion, dgvIncentivo), ts, tsmRegistro, dgvIncentivo).PermisoSelect Then
            Me.Close()
        End If
        WindowState = FormWindowState.Maximized
        m_blnMostrado = True
    End Sub

    Private Sub frm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ts.Visible = False
        Me.Dispose()
    End Sub

    Private Sub tsmNuevo_Click(sender As Object, e As EventArgs) Handles tsmNuevo.Click
        If f_ActBarraGeneral(f_Permiso("Insertar", Variables.INCENTIVO, g_strConexion, dgvIncentivo), ts, tsmRegistro, dgvIncentivo).PermisoInsert Then
            ' Cleared here and set to True in tsmModificar_Click, so frmIncentivoRegistro can tell
            ' a new record from an edit.
            g_blnEditando = False
            If frmIncentivoRegistro.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Llenar_Incentivo()
            End If
            If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.INCENTIVO, g_strConexion, dgvIncentivo), ts, tsmRegistro, dgvIncentivo).PermisoSelect Then
                Me.Close()
            End If
        End If
    End Sub

    Private Sub tsmModificar_Click(sender As Object, e As EventArgs) Handles tsmModificar.Click
        On Error GoTo L0
        With frmIncentivoRegistro
            If Not f_ActBarraGeneral(f_Permiso("actualizar", Variables.INCENTIVO, g_strConexion, dgvIncentivo), ts, tsmRegistro, dgvIncentivo).PermisoUpdate Then
                Exit Sub
            End If
            ' The key of the current grid row has single quotes doubled before going into the
            ' query (O'1 becomes O''1), and the full record is read again from the database rather
            ' than from the grid.
            Dim dtt As DataTable = f_dtDataTable("SELECT * FROM nom_incentivo WHERE ide_incentivo ='" & Replace(Convert.ToString(dgvIncentivo.Item("ide_incentivo", dgvIncentivo.CurrentRow.Index).Value), "'", "''") & "'", g_strConexion)
            If dtt.Rows.Count > 0 Then
                .txtNombreIncentivo.Text = dtt.Rows(0)("nom_incentivo")
                ' N0 drops decimals and adds group separators, N4 keeps four decimals: 1234567
                ' gives 1,234,567 and 0.5 gives 0.5000 under a comma-grouping culture.
                .txtValorIncentivo.Text = Format(f_Val(dtt.Rows(0)("val_incentivo")), "N0")
                .txtPorcentajeIncentivo.Text = Format(f_Val(dtt.Rows(0)("por_incentivo")), "N4")
                .txtSalarioDesde.Text = Format(f_Val(dtt.Rows(0)("sal_desde")), "N0")
                .txtSalarioHasta.Text = Format(f_Val(dtt.Rows(0)("sal_hasta")), "N0")
                .txtCodigoPresupuesto.Text = dtt.Rows(0)("cod_cuenta_presupuesto")
                .txtCuentaPresupuesto.Text = dtt.Rows(0)("nom_cuenta_presupuesto")
                .txtCodigoDebitoCausacion.Text = dtt.Rows(0)("cod_cuenta_debito_causacion")
                .txtCuentaDebitoCausacion.Text = dtt.Rows(0)("nom_cuenta_debito_causacion")
                .txtCodigoCreditoCausacion.Text = dtt.Rows(0)("cod_cuenta_credito_causacion")
                .txtCuentaCreditoCausacion.Text = dtt.Rows(0)("nom_cuenta_credito_causacion")
                .txtCodigoDebitoCausacionniif.Text = dtt.Rows(0)("cod_cuenta_debito_causacion_niif")
                .txtCuentaDebitoCausacionniif.Text = dtt.Rows(0)("nom_cuenta_debito_causacion_niif")
                .txtCodigoCreditoCausacionniif.Text = dtt.Rows(0)("cod_cuenta_credito_causacion_niif")
                .txtCuentaCreditoCausacionniif.Text = dtt.Rows(0)("nom_cuenta_credito_causacion_niif")
                ' cboDepende is positioned from the stored cod_depende through
                ' f_intEncontrarObjetoLista.
                f_intEncontrarObjetoLista(.cboDepende, dtt.Rows(0)("cod_depende"), 0)
            End If
            ' Set only after the fields are filled, just before the dialog opens.
            g_blnEditando = True
            If frmIncentivoRegistro.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Llenar_Incentivo()
            End If
        End With
        ' The grid is reloaded whatever the dialog returned, then the select permission is checked
        ' again.
        Llenar_Incentivo()
        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.INCENTIVO, g_strConexion, dgvIncentivo), ts, tsmRegistro, dgvIncentivo).PermisoSelect Then
            Me.Close()
        End If
L0:
        Dim strError As String = ""
        f_blnError(strError)
    End Sub
    Private Sub tsmEliminar_Click(sender As Object, e As EventArgs) Handles tsmEliminar.Click
        On Error GoTo L0
        ' An empty grid has no current row, so nothing is deleted and no permission is asked.
        If dgvIncentivo.RowCount = 0 Then Exit Sub
        Dim strError As String = ""
        If Not f_ActBarraGeneral(f_Permiso("delete", Variables.INCENTIVO, g_strConexion, dgvIncentivo), ts, tsmRegistro, dgvIncentivo).PermisoDelete Then
            Exit Sub
        End If
        ' DefaultButton2 makes No the default, so pressing Enter does not delete.
        If MsgBox("Desea eliminar el registro seleccionado.", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo + MsgBoxStyle.Question, g_strApp) = MsgBoxResult.No Then
            Exit Sub
        End If
        ' The delete runs inside a transaction kept in g_Tran, which the error label rolls back
        ' through DeshacerTransaccion when f_blnError returns True.
        g_Tran = cn.BeginTransaction
        f_intSQL("DELETE FROM nom_incentivo WHERE ide_incentivo ='" & Replace(Convert.ToString(dgvIncentivo.Item("ide_incentivo", dgvIncentivo.CurrentRow.Index).Value), "'", "''") & "'", cn, g_Tran)
        g_Tran.Commit()
        ' The row leaves the grid only after the commit, and is removed directly instead of
        ' reloading the whole year.
        dgvIncentivo.Rows.RemoveAt(dgvIncentivo.CurrentRow.Index)
        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.INCENTIVO, g_strConexion, dgvIncentivo), ts, tsmRegistro, dgvIncentivo).PermisoSelect Then
            Me.Close()
            Exit Sub
        End If
L0:
        If f_blnError(strError) Then
            DeshacerTransaccion(g_Tran)
        End If
    End Sub
    Private Sub tsmSalir_Click(sender As Object, e As EventArgs) Handles tsmSalir.Click
        ' Closes mdinomina, not just this form.
        mdinomina.Close()
    End Sub
    ''' <summary>
    ''' Attached only by AddHandler in VisibleMenu to the Cerrar button.
    ''' </summary>
    Private Sub tsmCerrar_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub
    ''' <summary>
    ''' Rechecks select permission, then loads incentivo.rpt from the Reportes folder beside the
    ''' executable, applies m_strReporte as selection formula and shows frmReporteNet modally under
    ''' the title Incentivo.
    ''' </summary>
    Private Sub tsmImprimir_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.INCENTIVO, g_strConexion, dgvIncentivo), ts, tsmRegistro, dgvIncentivo).PermisoSelect Then
            Me.Close()
        Else
            On Error GoTo L0
            With frmReporteNet
                .g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\incentivo.rpt")
                .g_Reporte.RecordSelectionFormula = m_strReporte
                Dim cryDef = .g_Reporte.DataDefinition
                .Text = "Incentivo"
                .ShowDialog()
            End With
' Reached after the report closes as well as on error, so f_blnError runs either way.
L0:
            Dim strError As String = ""
            f_blnError(strError)
        End If
    End Sub

    Private Sub dgvIncentivo_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvIncentivo.CellContentClick

    End Sub


End Class
