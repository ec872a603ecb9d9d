' Shows the current year's payroll deduction rows in a grid and lets the user add, edit and delete
' them. Each time the form gains focus it builds its own buttons on the shared tool strip
' Variables.ts, and it disposes them by name when focus leaves. As a result, the shared strip
' carries this form's buttons only while the form is active. Before each action it asks f_Permiso
' for the user's rights on Variables.DEDUCCION and passes the result through f_ActBarraGeneral,
' whose flags are checked here, and losing select rights closes the form. Adding and editing both
' open frmDeduccionRegistro, with the mode passed through Variables.g_blnEditando, and the grid is
' reloaded from the database afterwards.
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine
Public Class frmDeduccion

    ''' <summary>
    ''' Set True at the end of frm_Shown, so the Activated handler re-checks permissions only after
    ''' the first check in frm_Shown has run.
    ''' </summary>
    Dim m_blnMostrado As Boolean
    Dim m_strSQL As String
    ''' <summary>
    ''' Used as the Crystal Reports record selection formula when the deduction report is printed.
    ''' </summary>
    Dim m_strReporte As String

    ''' <summary>
    ''' Reassigned for each button built in VisibleMenu, so afterwards it refers to the last one
    ''' created; buttons are later found on the strip by Name, not through this field.
    ''' </summary>
    Private WithEvents tsb As System.Windows.Forms.ToolStripButton
    Private tsbSep As System.Windows.Forms.ToolStripSeparator

    Private Sub frm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ' Hiding the shared strip and disposing this form's buttons keeps them from showing or
        ' firing while another form is active.
        Variables.ts.Visible = False
        VisibleMenu(False)
    End Sub

    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Variables.ts.Visible = True
        ' Rebuilds the buttons on every activation, pairing with their removal in frm_Deactivate.
        VisibleMenu()
        If m_blnMostrado = True Then
            ' f_ActBarraGeneral takes the select-permission result with the strip, the tsmRegistro
            ' menu and the grid, and its PermisoSelect decides whether the form may stay open.
            If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.DEDUCCION, Variables.g_strConexion, dgvDeduccion), Variables.ts, tsmRegistro, dgvDeduccion).PermisoSelect = False Then
                Me.Close()
            End If
        End If
    End Sub

    Private Sub Llenar_Deduccion()
        With dgvDeduccion
            '***************************************************************************
            On Error GoTo L0
            '***************************************************************************
            .DataSource = f_dsDataSet("SELECT * FROM nom_deduccion WHERE año_deduccion ='" & Variables.g_intAño & "'", "nom_deduccion", Variables.cn)
            ' DataMember names the table inside the returned data set that the grid binds to.
            .DataMember = "nom_deduccion"
            .Refresh()
            '***************************************************************************
L0:         Call f_blnError()
            '***************************************************************************
        End With
    End Sub

    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        '***************************************************************************
        On Error Resume Next
        '***************************************************************************
        With Variables.ts
            ' On Error Resume Next above lets each branch carry on past a failing step, so one
            ' name not found on the strip does not stop the rest from being disposed.
            If Visible = True Then
                '***************************************************************************
                '   Add Nuevo
                '***************************************************************************
                tsb = New System.Windows.Forms.ToolStripButton()
                ' Each item gets a Name so the Else branch can look it up and dispose it, and its
                ' Click is wired to the same handler as the matching menu item.
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = My.Resources.Recursos.nuevo24
                AddHandler tsb.Click, AddressOf tsmNuevo_Click
                .Items.Add(tsb)
                '***************************************************************************
                '   Add Sep
                '***************************************************************************
                tsmNuevo.Image = My.Resources.Recursos.nuevo24
                tsbSep = New System.Windows.Forms.ToolStripSeparator
                tsbSep.Name = "tsbSep1"
                .Items.Add(tsbSep)
                '***************************************************************************
                '   Add Modificar
                '***************************************************************************
                tsb = New System.Windows.Forms.ToolStripButton()
                tsb.Name = "tsbModificar"
                tsb.Text = "Modificar"
                tsb.Image = My.Resources.Recursos.modificar24
                AddHandler tsb.Click, AddressOf tsmModificar_Click
                .Items.Add(tsb)
                tsmModificar.Image = My.Resources.Recursos.modificar24
                '***************************************************************************
                '   Add Eliminar
                '***************************************************************************
                tsb = New System.Windows.Forms.ToolStripButton()
                tsb.Name = "tsbEliminar"
                tsb.Text = "Eliminar"
                tsb.Image = My.Resources.Recursos.eliminar24
                AddHandler tsb.Click, AddressOf tsmEliminar_Click
                .Items.Add(tsb)
                tsmEliminar.Image = My.Resources.Recursos.eliminar24
                '***************************************************************************
                '   Add Sep
                '***************************************************************************
                tsbSep = New System.Windows.Forms.ToolStripSeparator
                tsbSep.Name = "tsbSep4"
                .Items.Add(tsbSep)
                '***************************************************************************
                '   Add Cerrar
                '***************************************************************************
                tsb = New System.Windows.Forms.ToolStripButton()
                tsb.Name = "tsbCerrar"
                tsb.Text = "Cerrar"
                tsb.Image = My.Resources.Recursos.cerrar24
                ' tsmCerrar_Click has no Handles clause, so this AddHandler is what connects it.
                AddHandler tsb.Click, AddressOf tsmCerrar_Click
                .Items.Add(tsb)
                '***************************************************************************
            Else
                ' Disposing a ToolStripItem also removes it from its owner's Items, leaving the
                ' shared strip without this form's entries.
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
            ' Runs on both branches, so the Salir menu item always has its icon.
            tsmSalir.Image = My.Resources.Recursos.salir24
        End With
    End Sub

    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With dgvDeduccion
            ' The key column is hidden but kept, because edit and delete read ide_deduccion from
            ' the current row. AutoGenerateColumns is turned off before Llenar_Deduccion binds, so
            ' only the designer's columns are shown.
            .Columns("ide_deduccion").Visible = False
            .AutoGenerateColumns = False
        End With
        Call Llenar_Deduccion()
    End Sub

    Private Sub frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' This is the first permission check; later checks happen in frm_Activated once
        ' m_blnMostrado is set.
        If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.DEDUCCION, Variables.g_strConexion, dgvDeduccion), Variables.ts, tsmRegistro, dgvDeduccion).PermisoSelect = False Then
            Me.Close()
        End If
        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True
    End Sub

    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Variables.ts.Visible = False
        Me.Dispose()
    End Sub

    Private Sub tsmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        If f_ActBarraGeneral(f_Permiso("Insertar", Variables.DEDUCCION, Variables.g_strConexion, dgvDeduccion), Variables.ts, tsmRegistro, dgvDeduccion).PermisoInsert = True Then
            ' The shared flag is False for a new record here and True in tsmModificar_Click,
            ' before the same dialog opens.
            Variables.g_blnEditando = False
            ' The grid is reloaded only when the dialog returns OK.
            If frmDeduccionRegistro.ShowDialog = DialogResult.OK Then
                Call Llenar_Deduccion()
            End If
            ' Rights are read again after the dialog, and the form closes if selecting is no
            ' longer allowed.
            If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.DEDUCCION, Variables.g_strConexion, dgvDeduccion), Variables.ts, tsmRegistro, dgvDeduccion).PermisoSelect = False Then
                Me.Close()
            End If
        End If
    End Sub

    Private Sub tsmModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        With frmDeduccionRegistro
            Dim m_dtTabla As DataTable
            '***************************************************************************
            On Error GoTo L0
            '***************************************************************************
            If f_ActBarraGeneral(f_Permiso("actualizar", Variables.DEDUCCION, Variables.g_strConexion, dgvDeduccion), Variables.ts, tsmRegistro, dgvDeduccion).PermisoUpdate = False Then Exit Sub
            '   Entrar a los datos:
            If True Then
                ' The row is re-read from the database by the key of the grid's current row, not
                ' taken from the grid cells. If nothing matches, the dialog opens with whatever
                ' its controls already hold.
                m_dtTabla = f_dtDataTable("SELECT * FROM nom_deduccion WHERE ide_deduccion ='" & dgvDeduccion.Item("ide_deduccion", dgvDeduccion.CurrentRow.Index).Value & "'", Variables.g_strConexion)
                If m_dtTabla.Rows.Count > 0 Then
                    .txtNombreDeduccion.Text = m_dtTabla.Rows(0).Item("nom_deduccion")
                    ' N0 drops decimals and N4 keeps four, for example 1500 shows as 1,500 and
                    ' 0.04 as 0.0400, with separators following the current culture.
                    .txtValorDeduccion.Text = Format(f_Val(m_dtTabla.Rows(0).Item("val_deduccion")), "N0")
                    .txtPorcentajeDeduccion.Text = Format(f_Val(m_dtTabla.Rows(0).Item("por_deduccion")), "N4")
                    .txtCodigoContable.Text = m_dtTabla.Rows(0).Item("cod_cuenta_egreso")
                    .txtCuentaContable.Text = m_dtTabla.Rows(0).Item("nom_cuenta_egreso")
                    ' Selects the cboDepende entry whose value matches cod_depende, through
                    ' f_intEncontrarObjetoLista.
                    f_intEncontrarObjetoLista(.cboDepende, m_dtTabla.Rows(0).Item("cod_depende"), 0)
                    .cboClaseDeduccion.Text = m_dtTabla.Rows(0).Item("cla_deduccion")

                End If

                Variables.g_blnEditando = True
                ' Edit mode is flagged just before the dialog opens. After the dialog, the grid is
                ' reloaded once more below, whatever the result.
                If .ShowDialog = DialogResult.OK Then
                    Call Llenar_Deduccion()
                End If
            End If
        End With
        Call Llenar_Deduccion()
        If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.DEDUCCION, Variables.g_strConexion, dgvDeduccion), Variables.ts, tsmRegistro, dgvDeduccion).PermisoSelect = False Then
            Me.Close()
        End If
        '***************************************************************************
L0:     Call f_blnError()
        '***************************************************************************
    End Sub

    Private Sub tsmEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        With dgvDeduccion
            '***************************************************************************
            On Error GoTo L0
            '***************************************************************************
            If .RowCount = 0 Then Exit Sub
            If f_ActBarraGeneral(f_Permiso("delete", Variables.DEDUCCION, Variables.g_strConexion, dgvDeduccion), Variables.ts, tsmRegistro, dgvDeduccion).PermisoDelete = False Then Exit Sub
            ' DefaultButton2 makes No the default answer, so pressing Enter cancels the delete.
            If MsgBox("Desea eliminar el registro seleccionado.", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Variables.g_strApp) = MsgBoxResult.No Then Exit Sub

            '   Entrar a los datos:
            If True Then
                ' The delete runs in a transaction on the shared connection Variables.cn, kept in
                ' Variables.g_Tran so that L0 can undo it when f_blnError reports an error.
                Variables.g_Tran = Variables.cn.BeginTransaction
                Call f_intSQL("DELETE FROM nom_deduccion WHERE ide_deduccion ='" & .Item("ide_deduccion", .CurrentRow.Index).Value & "'", Variables.cn, Variables.g_Tran)

                Variables.g_Tran.Commit()
                ' The row is removed from the grid directly, rather than by reloading, after the
                ' database commit succeeds.
                dgvDeduccion.Rows.RemoveAt(.CurrentRow.Index)
            End If
            If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.DEDUCCION, Variables.g_strConexion, dgvDeduccion), Variables.ts, tsmRegistro, dgvDeduccion).PermisoSelect = False Then
                Me.Close()
                Exit Sub
            End If
            '***************************************************************************
L0:         If f_blnError() = True Then DeshacerTransaccion(Variables.g_Tran)
            '***************************************************************************
        End With
    End Sub

    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        ' Salir closes mdinomina rather than only this form.
        Call mdinomina.Close()
    End Sub

    Private Sub tsmCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call Me.Close()
    End Sub

    Private Sub tsmImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Rights are checked before the report loads. DEDUCCION.rpt is read from the Reportes
        ' folder under the application directory, filtered by m_strReporte, and shown modally in
        ' frmReporteNet.
        If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.DEDUCCION, Variables.g_strConexion, dgvDeduccion), Variables.ts, tsmRegistro, dgvDeduccion).PermisoSelect = False Then Me.Close() : Exit Sub
        With frmReporteNet
            '***************************************************************************
            On Error GoTo L0
            '***************************************************************************
            .g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\" & "DEDUCCION.rpt")
            .g_Reporte.RecordSelectionFormula = m_strReporte
            With .g_Reporte.DataDefinition
            End With
            ' The cast to Form reaches the window's Text property so the report window gets its
            ' caption.
            CType(frmReporteNet, Form).Text = "Auxulios"
            .ShowDialog()
            '***************************************************************************
L0:         Call f_blnError()
            '***************************************************************************
        End With
    End Sub

End Class
