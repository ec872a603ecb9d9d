' Lists the bonus rows of the current payroll year (nom_bonificacion filtered by g_intAño) in a
' grid and lets the user add, edit or delete them. Each action first asks f_Permiso for that
' operation, passes the result through f_ActBarraGeneral and reads the matching Permiso flag, and
' a failed select check closes the form. New and edit share the frmBonificacionRegistro dialog,
' told apart by the global g_blnEditando, and the grid is refilled when that dialog returns OK.
' The form's buttons live on the shared Variables.ts strip; they are added on activation and
' disposed on deactivation, so only the active form's buttons show there.
Imports nomina.clsPermiso
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.OleDb
Imports System.Security.Cryptography
Imports System.Data.SqlClient

Public Class frmBonificacion

    Dim m_blnMostrado As Boolean        'Maneja si el formulario esta mostrado Sub frm_Activated()
    Dim m_strSQL As String              'Guarda la última instrucción SQL ejecutaada.
    Dim m_strReporte As String          'Guarda el String utilizado para imprimir el reporte.
    ''' <summary>
    ''' Reassigned for every button VisibleMenu creates, so after a call it refers only to the last
    ''' one (Cerrar); each button's click is wired with AddHandler, not through this field.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    Private tsbSep As ToolStripSeparator

    ''' <summary>
    ''' Takes this form's buttons off the shared strip so the next active form can add its own under
    ''' the same names.
    ''' </summary>
    Private Sub frm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ts.Visible = False
        VisibleMenu(False)
    End Sub

    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ts.Visible = True
        VisibleMenu(True)
        ' Activated also fires on the first display, before Shown has run its own permission
        ' check; this flag skips the duplicate check until Shown sets it.
        If m_blnMostrado = True Then
            If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.BONIFICACION, g_strConexion, dgvBonificacion), ts, tsmRegistro, dgvBonificacion).PermisoSelect = False Then Me.Close()
        End If
    End Sub

    Private Sub Llenar_Bonificacion()
        On Error GoTo Err_Renamed
        With dgvBonificacion
            ' The year is placed inside quotes in the SQL text, so the filter compares
            ' año_bonificacion against the year as a string literal.
            .DataSource = f_dsDataSet("SELECT * FROM nom_bonificacion WHERE año_bonificacion ='" & g_intAño & "'", "nom_bonificacion", cn, Nothing)
            .DataMember = "nom_bonificacion"
            .Refresh()
        End With
' Reached on success as well as on error, since nothing exits before the label, so f_blnError runs
' on every call.
Err_Renamed:
        f_blnError("")
    End Sub

    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        ' Resume Next lets the disposal branch keep going past names not added by the True branch
        ' (tsbSep2, tsbBuscar, tsbSep3, tsbImprimir, tsbSep5); those lookups find no item and the
        ' resulting error is skipped.
        On Error Resume Next
        ' This local shadows any other ts in scope; setting it to Nothing at the end clears only
        ' this reference, not the shared strip.
        Dim ts As ToolStrip = Variables.ts
        If Visible = True Then
            tsb = New ToolStripButton
            tsb.Name = "tsbNuevo"
            tsb.Text = "Nuevo"
            tsb.Image = My.Resources.Recursos.nuevo24
            AddHandler tsb.Click, AddressOf tsmNuevo_Click
            ts.Items.Add(tsb)
            tsmNuevo.Image = My.Resources.Recursos.nuevo24
            tsbSep = New ToolStripSeparator
            tsbSep.Name = "tsbSep1"
            ts.Items.Add(tsbSep)

            tsb = New ToolStripButton
            tsb.Name = "tsbModificar"
            tsb.Text = "Modificar"
            tsb.Image = My.Resources.Recursos.modificar24
            AddHandler tsb.Click, AddressOf tsmModificar_Click
            ts.Items.Add(tsb)
            tsmModificar.Image = My.Resources.Recursos.modificar24

            tsb = New ToolStripButton
            tsb.Name = "tsbEliminar"
            tsb.Text = "Eliminar"
            tsb.Image = My.Resources.Recursos.eliminar24
            AddHandler tsb.Click, AddressOf tsmEliminar_Click
            ts.Items.Add(tsb)
            tsmEliminar.Image = My.Resources.Recursos.eliminar24

            tsbSep = New ToolStripSeparator
            tsbSep.Name = "tsbSep4"
            ts.Items.Add(tsbSep)

            tsb = New ToolStripButton
            tsb.Name = "tsbCerrar"
            tsb.Text = "Cerrar"
            tsb.Image = My.Resources.Recursos.cerrar24
            AddHandler tsb.Click, AddressOf tsmCerrar_Click
            ts.Items.Add(tsb)

        Else
            ' Disposing each item removes it from the strip, which is what keeps repeated
            ' activate/deactivate cycles from piling up duplicate buttons.
            ts.Items("tsbNuevo").Dispose()
            ts.Items("tsbSep1").Dispose()
            ts.Items("tsbModificar").Dispose()
            ts.Items("tsbEliminar").Dispose()
            ts.Items("tsbSep2").Dispose()
            ts.Items("tsbBuscar").Dispose()
            ts.Items("tsbSep3").Dispose()
            ts.Items("tsbImprimir").Dispose()
            ts.Items("tsbSep4").Dispose()
            ts.Items("tsbCerrar").Dispose()
            ts.Items("tsbSep5").Dispose()
        End If
        tsmSalir.Image = My.Resources.Recursos.salir24
        ts = Nothing
    End Sub

    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With Me.dgvBonificacion
            ' The id and year columns stay in the grid because other handlers read
            ' ide_bonificacion from the current row; they are only hidden.
            .Columns("ide_bonificacion").Visible = False
            .Columns("año_bonificacion").Visible = False
            ' Turned off after the designer columns are set up, so binding the data source fills
            ' those columns instead of adding new ones for every field in the query.
            .AutoGenerateColumns = False
        End With
        Call Llenar_Bonificacion()
    End Sub

    Private Sub frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' A user without select permission never sees the form maximized: it closes before the
        ' window state changes.
        If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.BONIFICACION, g_strConexion, dgvBonificacion), ts, tsmRegistro, dgvBonificacion).PermisoSelect = False Then Me.Close()
        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True    ' Formulario cargado
    End Sub

    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ts.Visible = False
        ' Releases the form once it is closed so the next open builds a fresh instance.
        Dispose()
    End Sub

    Private Sub tsmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        If f_ActBarraGeneral(f_Permiso("Insertar", Variables.BONIFICACION, g_strConexion, dgvBonificacion), ts, tsmRegistro, dgvBonificacion).PermisoInsert Then
            ' Tells frmBonificacionRegistro it is creating a record rather than editing one;
            ' tsmModificar sets it to True before opening the same dialog.
            g_blnEditando = False
            If frmBonificacionRegistro.ShowDialog = Windows.Forms.DialogResult.OK Then
                Call Llenar_Bonificacion()
            End If

            ' Permissions are read again after the dialog, so a change made meanwhile can still
            ' close this form.
            If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.BONIFICACION, g_strConexion, dgvBonificacion), ts, tsmRegistro, dgvBonificacion).PermisoSelect = False Then Me.Close()
        End If
    End Sub

    Private Sub tsmModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        On Error GoTo Err_Renamed
        Dim dtBonificacion As DataTable
        With frmBonificacionRegistro

            If f_ActBarraGeneral(f_Permiso("actualizar", Variables.BONIFICACION, g_strConexion, dgvBonificacion), ts, tsmRegistro, dgvBonificacion).PermisoUpdate = False Then Exit Sub
            ' The id comes from the grid's current row, with single quotes doubled so the value
            ' stays inside the SQL literal; with no current row the access raises an error and
            ' control jumps to the handler.
            dtBonificacion = f_dtDataTable("SELECT * FROM nom_bonificacion WHERE ide_bonificacion ='" & Replace(Convert.ToString(dgvBonificacion("ide_bonificacion", dgvBonificacion.CurrentRow.Index).Value), "'", "''") & "'", g_strConexion)
            If dtBonificacion.Rows.Count > 0 Then
                .txtNombreBonificacion.Text = dtBonificacion.Rows(0).Item("nom_bonificacion")
                ' N0 rounds to whole units with group separators in the current culture, e.g.
                ' 1500000 shows as 1,500,000 where the comma is the group separator.
                .txtValorBonificacion.Text = Format(f_Val((dtBonificacion.Rows(0).Item("val_bonificacion"))), "N0")
                ' The percentage keeps four decimals, e.g. 0.5 shows as 0.5000.
                .txtPorcentajeBonificacion.Text = Format(f_Val((dtBonificacion.Rows(0).Item("por_bonificacion"))), "N4")
                .txtSalarioDesde.Text = Format(f_Val((dtBonificacion.Rows(0).Item("sal_desde"))), "N0")
                .txtSalarioHasta.Text = Format(f_Val((dtBonificacion.Rows(0).Item("sal_hasta"))), "N0")
                .txtCodigoPresupuesto.Text = dtBonificacion.Rows(0).Item("cod_cuenta_presupuesto")
                .txtCuentaPresupuesto.Text = dtBonificacion.Rows(0).Item("nom_cuenta_presupuesto")
                .txtCodigoDebitoCausacion.Text = dtBonificacion.Rows(0).Item("cod_cuenta_debito_causacion")
                .txtCuentaDebitoCausacion.Text = dtBonificacion.Rows(0).Item("nom_cuenta_debito_causacion")
                .txtCodigoCreditoCausacion.Text = dtBonificacion.Rows(0).Item("cod_cuenta_credito_causacion")
                .txtCuentaCreditoCausacion.Text = dtBonificacion.Rows(0).Item("nom_cuenta_credito_causacion")

                .txtCodigoDebitoCausacionniif.Text = dtBonificacion.Rows(0).Item("cod_cuenta_debito_causacion_niif")
                .txtCuentaDebitoCausacionniif.Text = dtBonificacion.Rows(0).Item("nom_cuenta_debito_causacion_niif")
                .txtCodigoCreditoCausacionniif.Text = dtBonificacion.Rows(0).Item("cod_cuenta_credito_causacion_niif")
                .txtCuentaCreditoCausacionniif.Text = dtBonificacion.Rows(0).Item("nom_cuenta_credito_causacion_niif")

                ' Selects the entry in cboDepende that matches the stored cod_depende.
                f_intEncontrarObjetoLista(.cboDepende, dtBonificacion.Rows(0).Item("cod_depende"), 0)

            End If
            ' Set just before opening so the dialog treats the filled fields as an existing
            ' record.
            g_blnEditando = True
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Call Llenar_Bonificacion()
            End If
        End With
        ' Runs whatever the dialog returned, so the grid is refreshed even after Cancel.
        Call Llenar_Bonificacion()

        If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.BONIFICACION, g_strConexion, dgvBonificacion), ts, tsmRegistro, dgvBonificacion).PermisoSelect = False Then Me.Close()
Err_Renamed:
        f_blnError("")
    End Sub

    Private Sub tsmEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        On Error GoTo Err_Renamed
        Dim strSQL As String = ""
        ' An empty grid has no current row to delete, so the handler stops before checking
        ' permissions.
        If dgvBonificacion.RowCount = 0 Then Exit Sub
        If f_ActBarraGeneral(f_Permiso("delete", Variables.BONIFICACION, g_strConexion, dgvBonificacion), ts, tsmRegistro, dgvBonificacion).PermisoDelete = False Then Exit Sub
        ' DefaultButton2 makes No the default answer, so pressing Enter keeps the record.
        If MsgBox("Desea eliminar el registro seleccionado.", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, g_strApp) = MsgBoxResult.No Then Exit Sub

        ' The delete runs inside a transaction on cn so the error handler below can roll it back
        ' through DeshacerTransaccion.
        g_Tran = cn.BeginTransaction
        strSQL = "DELETE FROM nom_bonificacion WHERE ide_bonificacion ='" & Replace(Convert.ToString(dgvBonificacion("ide_bonificacion", dgvBonificacion.CurrentRow.Index).Value), "'", "''") & "'"
        f_intSQL(strSQL, cn, g_Tran)

        g_Tran.Commit()

        ' The row is removed from the grid directly rather than by requerying, keeping the view in
        ' step with the committed delete.
        dgvBonificacion.Rows.RemoveAt(dgvBonificacion.CurrentRow.Index)

        If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.BONIFICACION, g_strConexion, dgvBonificacion), ts, tsmRegistro, dgvBonificacion).PermisoSelect = False Then
            Me.Close()
            Exit Sub
        End If
Err_Renamed:
        ' Rollback happens only when f_blnError reports True; the success path also reaches this
        ' label after the commit.
        If f_blnError("") = True Then
            DeshacerTransaccion(g_Tran)
        End If
    End Sub

    Private Sub tsmSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        ' Closes the main mdinomina form rather than only this one.
        mdinomina.Close()
    End Sub

    ''' <summary>
    ''' Has no Handles clause; it runs through the AddHandler that VisibleMenu attaches to the
    ''' Cerrar button on the shared strip.
    ''' </summary>
    Private Sub tsmCerrar_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub tsmImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.BONIFICACION, g_strConexion, dgvBonificacion), ts, tsmRegistro, dgvBonificacion).PermisoSelect = False Then
            Me.Close()
            Exit Sub
        End If

        On Error GoTo Err_Renamed
        With frmReporteNet
            ' The report file is read from a Reportes folder under the application's directory,
            ' and m_strReporte becomes its record selection formula.
            .g_Reporte.Load(My.Application.Info.DirectoryPath.ToString & "\Reportes\BONIFICACION.rpt")
            .g_Reporte.RecordSelectionFormula = m_strReporte
            ' If the loaded report has no data definition, the handler returns without opening the
            ' viewer.
            If .g_Reporte.DataDefinition Is Nothing Then Exit Sub
            .Text = "Auxulios"
            .ShowDialog()
        End With

Err_Renamed:
        f_blnError("")
    End Sub
End Class
