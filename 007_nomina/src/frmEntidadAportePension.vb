''' <summary>
''' Shows the rows of nom_entidad_aporte_pension in a grid and lets the user add, edit or delete
''' them through frmEntidadAportePensionRegistro, checking permissions before each action. Load
''' hides the id column and fills the grid. Shown runs the first permission check, maximizes the
''' form and sets m_blnMostrado. Activated and Deactivate then add and remove the toolbar buttons
''' and repeat the check. The shared flag g_blnEditando tells the registration form whether it is
''' inserting or editing, so it must be set before each ShowDialog.
''' </summary>
Public Class frmEntidadAportePension

#Region "Variables"
    ''' <summary>
    ''' Set only at the end of Shown, so Activated does not repeat the permission check that Shown
    ''' makes on first display.
    ''' </summary>
    Dim m_blnMostrado As Boolean
    Dim m_strSQL As String
    Dim m_strReporte As String
    ''' <summary>
    ''' Reused for each button that VisibleMenu creates, so it ends up holding only the last one;
    ''' clicks are wired with AddHandler, not through WithEvents.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    Dim tsbSep As ToolStripSeparator

#End Region

#Region "Eventos Formularios"

    ''' <summary>
    ''' Disposes the buttons this form added, so the next Activated can add them again without
    ''' duplicates.
    ''' </summary>
    Private Sub frm_Deactivate(sender As Object, e As System.EventArgs) Handles Me.Deactivate
        ts.Visible = False
        VisibleMenu(False)
    End Sub

    Private Sub frm_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        ts.Visible = True
        VisibleMenu(True)
        If m_blnMostrado Then
            ' After the first display, every reactivation reads the select permission again and
            ' closes the form if it is no longer granted.
            If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.ENTIDAD_APORTE_PENSION, g_strConexion, dgvEntidad), ts, tsmRegistro, dgvEntidad).PermisoSelect Then Me.Close()
        End If
    End Sub

    Private Sub Llenar_Entidad_Pension()
        ' The normal path also falls through to L0, so f_blnError runs whether or not an error
        ' occurred.
        On Error GoTo L0
        With dgvEntidad
            ' DataMember must match the table name passed as the second argument, or the grid
            ' shows no rows.
            .DataSource = f_dsDataSet("SELECT * FROM nom_entidad_aporte_pension ", "nom_entidad_aporte_pension", cn, Nothing)
            .DataMember = "nom_entidad_aporte_pension"
            .Refresh()
        End With
L0:
        Dim m_ae As String = ""
        f_blnError(m_ae)
    End Sub

    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        ' Errors are ignored and execution continues, so a name that cannot be found does not stop
        ' the remaining removals.
        On Error Resume Next
        With ts
            If Visible Then
                '---nuevo---
                tsb = New ToolStripButton
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = My.Resources.Recursos.nuevo24
                AddHandler tsb.Click, AddressOf tsmNuevo_Click
                .Items.Add(tsb)
                tsmNuevo.Image = My.Resources.Recursos.nuevo24
                '---separador---
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep1"
                .Items.Add(tsbSep)
                '---modificar---
                tsb = New ToolStripButton
                tsb.Name = "tsbModificar"
                tsb.Text = "Modificar"
                tsb.Image = My.Resources.Recursos.modificar24
                AddHandler tsb.Click, AddressOf tsmModificar_Click
                .Items.Add(tsb)
                tsmModificar.Image = My.Resources.Recursos.modificar24
                '--eliminar---
                tsb = New ToolStripButton
                tsb.Name = "tsbEliminar"
                tsb.Text = "Eliminar"
                tsb.Image = My.Resources.Recursos.eliminar24
                AddHandler tsb.Click, AddressOf tsmEliminar_Click
                .Items.Add(tsb)
                tsmEliminar.Image = My.Resources.Recursos.eliminar24
                '---separador---
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep4"
                .Items.Add(tsbSep)
                '---cerrar---
                tsb = New ToolStripButton
                tsb.Name = "tsbCerrar"
                tsb.Text = "Cerrar"
                tsb.Image = My.Resources.Recursos.cerrar24
                AddHandler tsb.Click, AddressOf tsmCerrar_Click
                .Items.Add(tsb)
            Else
                ' Items are removed by name; disposing a ToolStripItem also removes it from its
                ' owner's Items collection.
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
            tsmSalir.Image = My.Resources.Recursos.salir24
        End With
    End Sub

    Private Sub frm_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        With dgvEntidad
            ' The ide_entidad column must already exist as a designer column. With
            ' AutoGenerateColumns False, binding adds no columns for the other fields.
            .Columns("ide_entidad").Visible = False
            .AutoGenerateColumns = False
            Llenar_Entidad_Pension()
        End With
    End Sub

    Private Sub frm_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        ' Close does not stop this method, so the lines after it still run.
        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.ENTIDAD_APORTE_PENSION, g_strConexion, dgvEntidad), ts, tsmRegistro, dgvEntidad).PermisoSelect Then Me.Close()
        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True
    End Sub

    Private Sub frm_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ts.Visible = False
        Dispose()
    End Sub

#End Region

#Region "Menu Nuevo"
    Private Sub tsmNuevo_Click(sender As System.Object, e As System.EventArgs) Handles tsmNuevo.Click
        If f_ActBarraGeneral(f_Permiso("Insertar", Variables.ENTIDAD_APORTE_PENSION, g_strConexion, dgvEntidad), ts, tsmRegistro, dgvEntidad).PermisoInsert Then
            ' False tells the shared registration form it is inserting. The grid is reloaded only
            ' when the dialog returns OK.
            g_blnEditando = False
            If frmEntidadAportePensionRegistro.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Llenar_Entidad_Pension()
            End If
            If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.ENTIDAD_APORTE_PENSION, g_strConexion, dgvEntidad), ts, tsmRegistro, dgvEntidad).PermisoSelect Then Me.Close()
        End If
    End Sub
#End Region

#Region "Menu Modificar"
    Private Sub tsmModificar_Click(sender As System.Object, e As System.EventArgs) Handles tsmModificar.Click
        On Error GoTo L0
        Dim m_dt As DataTable
        With frmEntidadAportePensionRegistro
            ' Without update permission the method exits before it fills in the registration form.
            If Not f_ActBarraGeneral(f_Permiso("actualizar", Variables.ENTIDAD_APORTE_PENSION, g_strConexion, dgvEntidad), ts, tsmRegistro, dgvEntidad).PermisoUpdate Then Exit Sub
            ' Doubles single quotes so the id stays inside the literal; for example, A'B becomes
            ' A''B. If no row is current, the error jumps to L0.
            m_dt = f_dtDataTable("SELECT * FROM nom_entidad_aporte_pension WHERE ide_entidad ='" & Convert.ToString(dgvEntidad.Item("ide_entidad", dgvEntidad.CurrentRow.Index).Value).Replace("'", "''") & "'", g_strConexion)
            If m_dt.Rows.Count > 0 Then
                ' If no row matches, the fields keep whatever the registration form last held.
                .txtEntidad.Text = m_dt.Rows(0).Item("nom_tercero")
                .txtCodigo.Text = m_dt.Rows(0).Item("cod_tercero")
                .txtIdentificacion.Text = m_dt.Rows(0).Item("nit_tercero")
            End If
            g_blnEditando = True
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Llenar_Entidad_Pension()
            End If
        End With

        ' Reloads the grid whatever the dialog returned.
        Llenar_Entidad_Pension()
        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.ENTIDAD_APORTE_PENSION, g_strConexion, dgvEntidad), ts, tsmRegistro, dgvEntidad).PermisoSelect Then Me.Close()
L0:
        Dim m_ae As String = ""
        f_blnError(m_ae)
    End Sub
#End Region

#Region "Menu Eliminar"
    Private Sub tsmEliminar_Click(sender As System.Object, e As System.EventArgs) Handles tsmEliminar.Click
        On Error GoTo L0
        ' An empty grid has nothing to delete.
        If dgvEntidad.RowCount = 0 Then Exit Sub
        If f_ActBarraGeneral(f_Permiso("delete", Variables.ENTIDAD_APORTE_PENSION, g_strConexion, dgvEntidad), ts, tsmRegistro, dgvEntidad).PermisoDelete Then
            ' Adding 256 makes the second button, No, the default, so pressing Enter cancels the
            ' delete.
            If MsgBox("Desea eliminar el registro seleccionado.", MsgBoxStyle.Question + MsgBoxStyle.YesNo + 256, g_strApp) = MsgBoxResult.No Then Exit Sub
            ' The grid row is removed only after the commit succeeds, so the grid never drops a
            ' row the database still holds.
            g_Tran = cn.BeginTransaction()
            f_intSQL("DELETE FROM nom_entidad_aporte_pension WHERE ide_entidad ='" & Convert.ToString(dgvEntidad.Item("ide_entidad", dgvEntidad.CurrentRow.Index).Value).Replace("'", "''") & "'", cn, g_Tran)
            g_Tran.Commit()
            ' Removes the row from the grid directly instead of reloading the whole table.
            dgvEntidad.Rows.RemoveAt(dgvEntidad.CurrentRow.Index)
            If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.ENTIDAD_APORTE_PENSION, g_strConexion, dgvEntidad), ts, tsmRegistro, dgvEntidad).PermisoSelect Then
                Me.Close()
                Exit Sub
            End If
        End If
L0:
        Dim m_ae As String = ""
        ' If f_blnError reports an error, g_Tran is passed to DeshacerTransaccion so a delete that
        ' did not finish is undone.
        If f_blnError(m_ae) Then DeshacerTransaccion(g_Tran)
    End Sub
#End Region

#Region "Menu Salir"
    Private Sub tsmSalir_Click(sender As System.Object, e As System.EventArgs) Handles tsmSalir.Click
        ' Closes mdinomina rather than only this form.
        mdinomina.Close()
    End Sub
#End Region

#Region "Menu cerrar"
    ''' <summary>
    ''' Has no Handles clause; the toolbar Cerrar button reaches it through AddHandler in
    ''' VisibleMenu.
    ''' </summary>
    Private Sub tsmCerrar_Click(sender As System.Object, e As System.EventArgs)
        Me.Close()
    End Sub
#End Region

#Region "Menú Imprimir"
    Private Sub tsmImprimir_Click(sender As System.Object, e As System.EventArgs)
        ' Checks the select permission before loading the report, and closes the form if it is not
        ' granted.
        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.ENTIDAD_APORTE_PENSION, g_strConexion, dgvEntidad), ts, tsmRegistro, dgvEntidad).PermisoSelect Then
            Me.Close()
            Exit Sub
        End If

        On Error GoTo L0
        With frmReporteNet
            ' Loads the report file from the Reportes folder beside the executable and filters it
            ' with m_strReporte.
            .g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\ENTIDAD_APORTE_PENSION.rpt")
            .g_Reporte.RecordSelectionFormula = m_strReporte
            Dim m_dd As CrystalDecisions.CrystalReports.Engine.DataDefinition = .g_Reporte.DataDefinition
            .Text = "Auxulios"
            .ShowDialog()
        End With
' Both paths reach L0, so f_blnError runs after the report dialog closes as well.
L0:
        Dim m_ae As String = ""
        f_blnError(m_ae)
    End Sub
#End Region

End Class
