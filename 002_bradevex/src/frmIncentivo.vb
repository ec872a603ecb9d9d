''' <summary>
''' Lists the payroll incentives for the working year (g_intAño) in a grid and lets the user add,
''' edit, delete and print them, subject to per-action permission checks. Activating the form shows
''' the shared tool strip and adds this form's buttons to it. Deactivating the form takes those
''' buttons off again. New and edit both go through the frmIncentivoRegistro dialog, with the global
''' g_blnEditando telling it which mode to use, and the grid is reloaded afterward. After each
''' action, the select permission is checked again and the form closes if that permission has been
''' lost.
''' </summary>
Public Class frmIncentivo

    ''' <summary>
    ''' Set in frm_Shown so that later activations re-check the select permission; the first
    ''' activation comes before Shown, which does its own check.
    ''' </summary>
    Private m_blnMostrado As Boolean
    Private m_strSQL As String
    ''' <summary>
    ''' Passed to the incentive report as its record selection formula when printing.
    ''' </summary>
    Private m_strReporte As String


    Private Sub frm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ' Runs whenever another form takes focus, so the shared strip never shows this form's
        ' buttons while a different form is active.
        ts.Visible = False
        VisibleMenu(False)
    End Sub

    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ts.Visible = True
        VisibleMenu(True)
        ' Skipped on the first activation because frm_Shown performs the same check right after
        ' it.
        If m_blnMostrado Then
            If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.INCENTIVO, g_strConexion, dgvIncentivo), ts, tsmRegistro, dgvIncentivo).PermisoSelect Then
                Me.Close()
            End If
        End If
    End Sub

    Private Sub Llenar_Incentivo()
        ' Execution always falls through to L0, so pg.f_blnError runs on success as well as on
        ' failure.
        On Error GoTo L0
        With dgvIncentivo
            ' The whole grid is rebound from a fresh DataSet, so the rows reflect the database
            ' after every insert or edit; g_intAño is concatenated straight into the quoted year
            ' filter.
            .DataSource = SqlS.f_dsDataSet("SELECT * FROM nom_incentivo WHERE año_incentivo ='" & g_intAño & "'", "nom_incentivo", cn)
            .DataMember = "nom_incentivo"
            .Refresh()
        End With
L0:
        pg.f_blnError()
    End Sub

    ''' <summary>
    ''' Reused for each button created below; each button keeps its own Click handler through
    ''' AddHandler, not through WithEvents.
    ''' </summary>
    Private WithEvents tsb As System.Windows.Forms.ToolStripButton
    Private tsbSep As System.Windows.Forms.ToolStripSeparator
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        ' On Error Resume Next lets each add or removal go ahead even when a step fails, for
        ' example when a named item is not on the strip.
        On Error Resume Next
        With ts
            If Visible Then
                tsb = New System.Windows.Forms.ToolStripButton
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = My.Resources.Recursos.nuevo24
                AddHandler tsb.Click, AddressOf Me.tsmNuevo_Click
                .Items.Add(tsb)
                tsmNuevo.Image = My.Resources.Recursos.nuevo24

                tsbSep = New System.Windows.Forms.ToolStripSeparator
                tsbSep.Name = "tsbSep1"
                .Items.Add(tsbSep)

                tsb = New System.Windows.Forms.ToolStripButton
                tsb.Name = "tsbModificar"
                tsb.Text = "Modificar"
                tsb.Image = My.Resources.Recursos.modificar24
                AddHandler tsb.Click, AddressOf Me.tsmModificar_Click
                .Items.Add(tsb)
                tsmModificar.Image = My.Resources.Recursos.modificar24

                tsb = New System.Windows.Forms.ToolStripButton
                tsb.Name = "tsbEliminar"
                tsb.Text = "Eliminar"
                tsb.Image = My.Resources.Recursos.eliminar24
                AddHandler tsb.Click, AddressOf Me.tsmEliminar_Click
                .Items.Add(tsb)
                tsmEliminar.Image = My.Resources.Recursos.eliminar24

                tsbSep = New System.Windows.Forms.ToolStripSeparator
                tsbSep.Name = "tsbSep4"
                .Items.Add(tsbSep)

                tsb = New System.Windows.Forms.ToolStripButton
                tsb.Name = "tsbCerrar"
                tsb.Text = "Cerrar"
                tsb.Image = My.Resources.Recursos.cerrar24
                AddHandler tsb.Click, AddressOf Me.tsmCerrar_Click
                .Items.Add(tsb)

            Else
                ' Items are looked up by the Name values assigned above, so any rename there must
                ' be matched here.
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
            ' Runs in both branches, so the exit menu item keeps its icon either way.
            tsmSalir.Image = My.Resources.Recursos.salir24
        End With
    End Sub

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        With dgvIncentivo
            ' These columns must already exist in the designer; hiding them and turning off
            ' AutoGenerateColumns keeps the bound DataSet from adding or re-showing columns.
            .Columns("ide_incentivo").Visible = False
            .Columns("año_incentivo").Visible = False
            .AutoGenerateColumns = False
        End With
        Llenar_Incentivo()
    End Sub


    Private Sub frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.INCENTIVO, g_strConexion, dgvIncentivo), ts, tsmRegistro, dgvIncentivo).PermisoSelect Then
            Me.Close()
        End If
        ' Runs even after Me.Close has been called for a denied permission.
        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True
    End Sub

    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ts.Visible = False
        ' Disposing here means each opening of the menu option needs a new instance of the form.
        Me.Dispose()
    End Sub

    Private Sub tsmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Insertar", Variables.INCENTIVO, g_strConexion, dgvIncentivo), ts, tsmRegistro, dgvIncentivo).PermisoInsert Then Exit Sub

        ' Global flag read by the registration dialog: False means a new record.
        g_blnEditando = False
        With frmIncentivoRegistro
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Llenar_Incentivo()
            End If
        End With

        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.INCENTIVO, g_strConexion, dgvIncentivo), ts, tsmRegistro, dgvIncentivo).PermisoSelect Then
            Me.Close()
        End If
    End Sub

    Private Sub tsmModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        On Error GoTo L0
        With frmIncentivoRegistro
            If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("actualizar", Variables.INCENTIVO, g_strConexion, dgvIncentivo), ts, tsmRegistro, dgvIncentivo).PermisoUpdate Then Exit Sub
            ' The key of the selected row is re-read from the database, with any single quotes
            ' doubled. If no row is selected, CurrentRow is Nothing and the resulting error jumps
            ' to L0.
            Dim dt As DataTable = SqlS.f_dtDataTable("SELECT * FROM nom_incentivo WHERE ide_incentivo ='" & Replace(dgvIncentivo.Item("ide_incentivo", dgvIncentivo.CurrentRow.Index).Value & "", "'", "''") & "'", g_strConexion)
            If dt.Rows.Count > 0 Then
                .txtNombreIncentivo.Text = dt.Rows(0).Item("nom_incentivo")
                ' N0 gives a grouped whole number, e.g. 1234567 becomes "1,234,567" under a
                ' comma-grouping culture. The percentage field below uses N4, which keeps four
                ' decimals.
                .txtValorIncentivo.Text = Format(pg.f_Val(dt.Rows(0).Item("val_incentivo")), "N0")
                .txtPorcentajeIncentivo.Text = Format(pg.f_Val(dt.Rows(0).Item("por_incentivo")), "N4")
                .txtSalarioDesde.Text = Format(pg.f_Val(dt.Rows(0).Item("sal_desde")), "N0")
                .txtSalarioHasta.Text = Format(pg.f_Val(dt.Rows(0).Item("sal_hasta")), "N0")

                .txtCodigoPresupuesto.Text = dt.Rows(0).Item("cod_cuenta_presupuesto")
                .txtCuentaPresupuesto.Text = dt.Rows(0).Item("nom_cuenta_presupuesto")
                .txtCodigoDebitoCausacion.Text = dt.Rows(0).Item("cod_cuenta_debito_causacion")
                .txtCuentaDebitoCausacion.Text = dt.Rows(0).Item("nom_cuenta_debito_causacion")
                .txtCodigoCreditoCausacion.Text = dt.Rows(0).Item("cod_cuenta_credito_causacion")
                .txtCuentaCreditoCausacion.Text = dt.Rows(0).Item("nom_cuenta_credito_causacion")

                ' Selects the item in cboDepende that matches cod_depende, so the dialog opens
                ' showing the current parent.
                pg.f_intEncontrarObjetoLista(.cboDepende, CStr(dt.Rows(0).Item("cod_depende")), 0)
            End If

            ' Set just before the dialog opens, so the dialog treats the fields filled above as an
            ' update.
            g_blnEditando = True
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Llenar_Incentivo()
            End If
        End With
        ' Reloads whatever the dialog returned, so a cancelled edit still refreshes the grid.
        Llenar_Incentivo()

        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.INCENTIVO, g_strConexion, dgvIncentivo), ts, tsmRegistro, dgvIncentivo).PermisoSelect Then
            Me.Close()
        End If
L0:
        pg.f_blnError()
    End Sub

    Private Sub tsmEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        On Error GoTo L0
        ' Returns early on an empty grid, since CurrentRow below would have no row to use.
        If dgvIncentivo.RowCount = 0 Then Exit Sub

        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("delete", Variables.INCENTIVO, g_strConexion, dgvIncentivo), ts, tsmRegistro, dgvIncentivo).PermisoDelete Then Exit Sub
        ' DefaultButton2 makes No the default answer, so pressing Enter does not delete.
        If MsgBox("Desea eliminar el registro seleccionado.", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, g_strApp) = MsgBoxResult.No Then Exit Sub

        ' The delete runs inside a transaction on the shared connection cn; if it fails, the
        ' handler at L0 rolls it back.
        g_Tran = cn.BeginTransaction
        SqlS.f_intSQL("DELETE FROM nom_incentivo WHERE ide_incentivo ='" & Replace(dgvIncentivo.Item("ide_incentivo", dgvIncentivo.CurrentRow.Index).Value & "", "'", "''") & "'", cn, g_Tran)
        g_Tran.Commit()

        ' The row is removed from the grid locally instead of reloading, which keeps the current
        ' scroll position and the other rows as they are.
        dgvIncentivo.Rows.RemoveAt(dgvIncentivo.CurrentRow.Index)

        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.INCENTIVO, g_strConexion, dgvIncentivo), ts, tsmRegistro, dgvIncentivo).PermisoSelect Then
            Me.Close()
            Exit Sub
        End If
L0:
        ' Only when pg.f_blnError reports an error is g_Tran rolled back; on success the
        ' already-committed transaction is left alone.
        If pg.f_blnError() Then SqlS.DeshacerTransaccion(g_Tran)
    End Sub

    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        ' Closes mdinomina rather than only this form.
        mdinomina.Close()
    End Sub

    ''' <summary>
    ''' Attached at run time to the Cerrar tool strip button in VisibleMenu.
    ''' </summary>
    Private Sub tsmCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub tsmImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The permission check runs before On Error is set, so a failure inside it is not handled
        ' by L0.
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.INCENTIVO, g_strConexion, dgvIncentivo), ts, tsmRegistro, dgvIncentivo).PermisoSelect Then
            Me.Close()
            Exit Sub
        End If

        On Error GoTo L0
        With frmReporteNet
            ' The report file is loaded from the Reportes folder next to the executable.
            .g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\incentivo.rpt")
            .g_Reporte.RecordSelectionFormula = m_strReporte
            With .g_Reporte.DataDefinition
            End With

            .Text = "Incentivo"
            .ShowDialog()
        End With
L0:
        pg.f_blnError()
    End Sub

End Class
