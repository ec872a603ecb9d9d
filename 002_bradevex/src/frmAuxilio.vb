' Lists the nom_auxilio records for the year in g_intAño in a grid and lets the user add, edit and
' delete them. The toolbar buttons are built when the form is activated and disposed when it is
' deactivated. Each action first asks f_ActBarraGeneral, given the result of f_Permiso, whether
' the operation is allowed. Adding and editing open the frmAuxilioRegistro dialog, with
' g_blnEditando telling it which mode applies. After the dialog closes, the grid is reloaded and
' the select permission is checked again, and the form closes if that permission is lost.
Imports CrystalDecisions.CrystalReports.Engine

Public Class frmAuxilio
    ''' <summary>
    ''' Set only at the end of frm_Shown, so Activated skips its permission check during the first
    ''' activation, which Shown already covers.
    ''' </summary>
    Private m_blnMostrado As Boolean

    Private m_strSQL As String
    Private m_strReporte As String

    ''' <summary>
    ''' Reused for every button VisibleMenu creates; the clicks are wired with AddHandler, not
    ''' through WithEvents handlers.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    Private tsbSep As ToolStripSeparator

    Private Sub frm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ' Hiding the toolbar and disposing this form's buttons keeps the next Activated, which
        ' adds them again, from producing duplicates.
        ts.Visible = False
        VisibleMenu(False)
    End Sub

    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ts.Visible = True
        VisibleMenu(True)
        If m_blnMostrado Then
            If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.AUXILIO, g_strConexion, dgvAuxilio), ts, tsmRegistro, dgvAuxilio).PermisoSelect Then
                Me.Close()
            End If
        End If
    End Sub

    Private Sub Llenar_Auxilio()
        ' Execution reaches L0 on success as well as on failure, so f_blnError runs on both paths.
        On Error GoTo L0
        With dgvAuxilio
            ' The year is concatenated into the query as a quoted string, and the result is bound
            ' under the table name "nom_auxilio".
            .DataSource = f_dsDataSet("SELECT * FROM nom_auxilio WHERE año_auxilio ='" & g_intAño & "'", "nom_auxilio", cn, Nothing)
            .DataMember = "nom_auxilio"
            .Refresh()
        End With
L0:     f_blnError("")
    End Sub

    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        ' Any failing step is ignored and the next statement runs.
        On Error Resume Next
        With ts
            If Visible Then
                ' Builds, in order, Nuevo, a separator, Modificar, Eliminar, a separator and
                ' Cerrar, each routed to the same handler as its menu item.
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
                ' Items are looked up by the Name key given when they were created; disposing an
                ' item takes it off the strip.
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
            ' Runs on both branches, so the Salir menu image is set on every activation and
            ' deactivation.
            tsmSalir.Image = My.Resources.Recursos.salir24
        End With
    End Sub

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        With dgvAuxilio
            ' These columns are referenced by name, so they must already exist in the grid before
            ' any data is bound.
            .Columns.Item("ide_auxilio").Visible = False
            .Columns.Item("año_auxilio").Visible = False
            .AutoGenerateColumns = False 'Para que no muestre ninguna columna al arrancar
        End With
        Llenar_Auxilio()

    End Sub

    Private Sub frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' This is the first permission check for the form; m_blnMostrado is only set afterwards,
        ' which enables the rechecks in Activated.
        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.AUXILIO, g_strConexion, dgvAuxilio), ts, tsmRegistro, dgvAuxilio).PermisoSelect Then
            Me.Close()
        End If
        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True
    End Sub

    Private Sub frm_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ts.Visible = False
        ' Disposing on close means a later use of this form needs a new instance.
        Me.Dispose()
    End Sub

    Private Sub tsmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        If Not f_ActBarraGeneral(f_Permiso("Insertar", Variables.AUXILIO, g_strConexion, dgvAuxilio), ts, tsmRegistro, dgvAuxilio).PermisoInsert Then
            Exit Sub
        End If
        ' False tells frmAuxilioRegistro that a new record is being entered rather than an
        ' existing one edited.
        g_blnEditando = False
        If frmAuxilioRegistro.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Llenar_Auxilio()
        End If
        ' The select permission is checked again once the dialog closes; losing it closes the
        ' list.
        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.AUXILIO, g_strConexion, dgvAuxilio), ts, tsmRegistro, dgvAuxilio).PermisoSelect Then
            Me.Close()
        End If
    End Sub


    Private Sub tsmModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        On Error GoTo L0
        Dim dt1 As DataTable
        With frmAuxilioRegistro
            If Not f_ActBarraGeneral(f_Permiso("actualizar", Variables.AUXILIO, g_strConexion, dgvAuxilio), ts, tsmRegistro, dgvAuxilio).PermisoUpdate Then
                Exit Sub
            End If
            ' Reloads the current grid row's record from the database by its ide_auxilio, doubling
            ' any single quotes in the id.
            dt1 = f_dtDataTable("SELECT * FROM nom_auxilio WHERE ide_auxilio ='" & Replace(Convert.ToString(dgvAuxilio.Item("ide_auxilio", dgvAuxilio.CurrentRow.Index).Value), "'", "''") & "'", g_strConexion)
            If dt1.Rows.Count > 0 Then
                .txtNombreAuxilio.Text = dt1.Rows(0).Item("nom_auxilio")
                ' Amounts use N0 and the percentage uses N4; for example, 1234.5 shows as 1,235
                ' and 0.5 as 0.5000 under a culture that uses commas for grouping.
                .txtValorAuxilio.Text = Format(f_Val(dt1.Rows(0).Item("val_auxilio")), "N0")
                .txtPorcentajeAuxilio.Text = Format(f_Val(dt1.Rows(0).Item("por_auxilio")), "N4")
                .txtSalarioDesde.Text = Format(f_Val(dt1.Rows(0).Item("sal_desde")), "N0")
                .txtSalarioHasta.Text = Format(f_Val(dt1.Rows(0).Item("sal_hasta")), "N0")
                .txtCodigoPresupuesto.Text = dt1.Rows(0).Item("cod_cuenta_presupuesto")
                .txtCuentaPresupuesto.Text = dt1.Rows(0).Item("nom_cuenta_presupuesto")
                .txtCodigoDebitoCausacion.Text = dt1.Rows(0).Item("cod_cuenta_debito_causacion")
                .txtCuentaDebitoCausacion.Text = dt1.Rows(0).Item("nom_cuenta_debito_causacion")
                .txtCodigoCreditoCausacion.Text = dt1.Rows(0).Item("cod_cuenta_credito_causacion")
                .txtCuentaCreditoCausacion.Text = dt1.Rows(0).Item("nom_cuenta_credito_causacion")
                ' Selects the cboDepende entry matching cod_depende.
                f_intEncontrarObjetoLista(.cboDepende, CStr(dt1.Rows(0).Item("cod_depende")), 0)
            End If
            ' Set just before the dialog opens so the registration form treats the entry as an
            ' edit.
            g_blnEditando = True
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Llenar_Auxilio()
            End If
        End With
        Llenar_Auxilio()
        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.AUXILIO, g_strConexion, dgvAuxilio), ts, tsmRegistro, dgvAuxilio).PermisoSelect Then
            Me.Close()
        End If
L0:     f_blnError("")
    End Sub

    Private Sub tsmEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        On Error GoTo L0
        ' An empty grid has no current row, so the method returns before reading one.
        If dgvAuxilio.RowCount = 0 Then Exit Sub
        If Not f_ActBarraGeneral(f_Permiso("delete", Variables.AUXILIO, g_strConexion, dgvAuxilio), ts, tsmRegistro, dgvAuxilio).PermisoDelete Then
            Exit Sub
        End If
        If MsgBox("Desea eliminar el registro seleccionado.", vbQuestion + vbYesNo + vbDefaultButton2, g_strApp) = vbNo Then
            Exit Sub
        Else
            ' The delete runs inside a transaction on cn. After the commit, the row is removed
            ' from the grid directly instead of reloading the grid.
            g_Tran = cn.BeginTransaction
            f_intSQL("DELETE FROM nom_auxilio WHERE ide_auxilio ='" & Replace(Convert.ToString(dgvAuxilio.Item("ide_auxilio", dgvAuxilio.CurrentRow.Index).Value), "'", "''") & "'", cn, g_Tran)
            g_Tran.Commit()
            dgvAuxilio.Rows.RemoveAt(dgvAuxilio.CurrentRow.Index)
        End If
        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.AUXILIO, g_strConexion, dgvAuxilio), ts, tsmRegistro, dgvAuxilio).PermisoSelect Then
            Me.Close()
            Exit Sub
        End If
' The rollback helper is called only when f_blnError returns True; the success path also falls
' through to this label.
L0:     If f_blnError("") Then DeshacerTransaccion(g_Tran)
    End Sub

    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        ' Closes mdinomina rather than only this form.
        mdinomina.Close()
    End Sub
    ''' <summary>
    ''' Has no Handles clause; clicks reach it only through the AddHandler in VisibleMenu.
    ''' </summary>
    Private Sub tsmCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub tsmImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The permission check sits before On Error, so a failure inside it is not routed to L0.
        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.AUXILIO, g_strConexion, dgvAuxilio), ts, tsmRegistro, dgvAuxilio).PermisoSelect Then
            Me.Close()
            Exit Sub
        End If
        On Error GoTo L0
        With frmReporteNet
            ' The report file is read from the Reportes folder under the application directory,
            ' and m_strReporte is applied as its selection formula.
            .g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\auxilio.rpt")
            .g_Reporte.RecordSelectionFormula = m_strReporte
            With .g_Reporte.DataDefinition
            End With
            .Text = "Auxulios"

            .ShowDialog()

        End With

L0:     f_blnError("")
    End Sub

End Class
