' Lists the periods whose start date falls in the working year and lets the user add, edit or
' delete them, with each action gated by a permission check. While the form is active, VisibleMenu
' adds its buttons to the shared toolbar of mdinomina, and it disposes them by name when the form
' loses focus. After each action the select permission is checked again through f_Permiso and
' f_ActBarraGeneral, and the form closes if that permission is gone. Adding and editing open
' frmPeriodoRegistro, with the global g_blnEditando flag telling the dialog which mode it is in.
' Deletion runs in a transaction on the shared connection cn.
Imports SySObjects.SQLods
Imports SySObjects.SQLstd
Imports SySObjects.SQLBotones
Imports SySObjects.SQLScripts

Imports Npgs = SySObjects.PostgreSQL
Imports pg = SySObjects.PostgreSQL

Public Class frmPeriodo
    ''' <summary>
    ''' Set only at the end of Shown, so Activated skips its permission check during the first
    ''' showing, when Shown already performs it.
    ''' </summary>
    Private m_blnMostrado As Boolean
    ''' <summary>
    ''' Holds the last query used to fill the grid and is rebuilt on every reload.
    ''' </summary>
    Private m_strSQL As String
    Private m_strReporte As String
    Private Sub frm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ts.Visible = False
        Call VisibleMenu(False)
    End Sub
    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ts.Visible = True
        Call VisibleMenu(True)
        If m_blnMostrado Then
            Dim bar As clsPermiso
            bar = f_Permiso("Seleccionar", Variables.PERIODO, g_strConexion, dgvPeriodo)
            If Not f_ActBarraGeneral(bar, ts, tsmRegistro, dgvPeriodo).PermisoSelect Then Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' One reference is reused for every button built in VisibleMenu, so after the call it holds
    ''' only the last one. Clicks are wired with AddHandler rather than through WithEvents.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    Private tsbSep As ToolStripSeparator
    ''' <summary>
    ''' True appends six items to the parent toolbar. False disposes items by the Name each was
    ''' given, so names here and in the removal list must match.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        Dim bar As ToolStrip
        bar = mdinomina.tsBarra
        ' With errors resumed, a name in the removal list that is not on the toolbar, such as
        ' tsbBuscar or tsbSep3, is skipped and the next line still runs.
        On Error Resume Next
        If Visible Then
            tsb = New ToolStripButton
            tsb.Name = "tsbNuevo"
            tsb.Text = "Nuevo"
            tsb.Image = My.Resources.Recursos.nuevo24
            AddHandler tsb.Click, AddressOf tsmNuevo_Click
            bar.Items.Add(tsb)                                '1
            tsmNuevo.Image = My.Resources.Recursos.nuevo24

            tsbSep = New ToolStripSeparator
            tsbSep.Name = "tsbSep1"
            bar.Items.Add(tsbSep)                                       '2

            tsb = New ToolStripButton
            tsb.Name = "tsbModificar"
            tsb.Text = "Modificar"
            tsb.Image = My.Resources.Recursos.modificar24
            AddHandler tsb.Click, AddressOf tsmModificar_Click
            bar.Items.Add(tsb)                                '3
            tsmModificar.Image = My.Resources.Recursos.modificar24

            tsb = New ToolStripButton
            tsb.Name = "tsbEliminar"
            tsb.Text = "Eliminar"
            tsb.Image = My.Resources.Recursos.eliminar24
            AddHandler tsb.Click, AddressOf tsmEliminar_Click
            bar.Items.Add(tsb)                                '4
            tsmEliminar.Image = My.Resources.Recursos.eliminar24

            tsbSep = New ToolStripSeparator
            tsbSep.Name = "tsbSep2"
            bar.Items.Add(tsbSep)                                       '5

            tsb = New ToolStripButton
            tsb.Name = "tsbCerrar"
            tsb.Text = "Cerrar"
            tsb.Image = My.Resources.Recursos.cerrar24
            AddHandler tsb.Click, AddressOf tsmCerrar_Click
            bar.Items.Add(tsb)                                '6

        Else
            bar.Items.Item("tsbNuevo").Dispose()                '1
            bar.Items.Item("tsbSep1").Dispose()                 '2
            bar.Items.Item("tsbModificar").Dispose()            '3
            bar.Items.Item("tsbEliminar").Dispose()             '4
            bar.Items.Item("tsbSep2").Dispose()                 '5
            bar.Items.Item("tsbBuscar").Dispose()               '6
            bar.Items.Item("tsbSep3").Dispose()                 '7
            bar.Items.Item("tsbImprimir").Dispose()             '8
            bar.Items.Item("tsbSep4").Dispose()                 '9
            bar.Items.Item("tsbCerrar").Dispose()               '10
            bar.Items.Item("tsbSep5").Dispose()                 '11
        End If

        tsmSalir.Image = My.Resources.Recursos.salir24
        bar = Nothing

    End Sub

    ''' <summary>
    ''' AutoGenerateColumns is False, so the grid shows only its designer columns, and the
    ''' ide_periodo key stays hidden but readable.
    ''' </summary>
    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.WindowState = FormWindowState.Normal
        With Me.dgvPeriodo
            .Columns("ide_periodo").Visible = False
            .AutoGenerateColumns = False
            Call Llenar_Periodo()
        End With
    End Sub

    ''' <summary>
    ''' The permission check comes before maximising and before m_blnMostrado is set, so a denied
    ''' user never sees the maximised form.
    ''' </summary>
    Private Sub frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim bar As clsPermiso
        bar = f_Permiso("Seleccionar", Variables.PERIODO, g_strConexion, dgvPeriodo)
        If Not f_ActBarraGeneral(bar, ts, tsmRegistro, dgvPeriodo).PermisoSelect Then Me.Close()
        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True
    End Sub

    ''' <summary>
    ''' Hides the form's own toolbar. The parent toolbar buttons were already removed by the
    ''' Deactivate handler.
    ''' </summary>
    Private Sub frmPeriodo_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ts.Visible = False
        Call MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' g_blnEditando False puts the dialog in insert mode. The grid reloads only when the dialog
    ''' returns OK, but permissions are re-read either way.
    ''' </summary>
    Private Sub tsmNuevo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        Dim bar As clsPermiso
        bar = f_Permiso("Insertar", Variables.PERIODO, g_strConexion, dgvPeriodo)
        If f_ActBarraGeneral(bar, ts, tsmRegistro, dgvPeriodo).PermisoInsert Then
            g_blnEditando = False
            If frmPeriodoRegistro.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                Call Llenar_Periodo()
            End If
            bar = f_Permiso("Seleccionar", Variables.PERIODO, g_strConexion, dgvPeriodo)
            If Not f_ActBarraGeneral(bar, ts, tsmRegistro, dgvPeriodo).PermisoSelect Then Me.Close()
        End If
    End Sub

    Private Sub tsmModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        On Error GoTo Err_Renamed
        Dim f As frmPeriodoRegistro
        Dim bar As clsPermiso
        Dim dtPeriodoRegistro As DataTable
        Dim codigo As String

        f = frmPeriodoRegistro
        ' The result of f_ActBarraGeneral is discarded. The update check reads the same clsPermiso
        ' object directly.
        bar = f_Permiso("actualizar", Variables.PERIODO, g_strConexion, dgvPeriodo)
        f_ActBarraGeneral(bar, ts, tsmRegistro, dgvPeriodo)
        If Not bar.PermisoUpdate Then Exit Sub

        ' The key of the current row is embedded as a quoted literal, with each single quote
        ' doubled so the value stays inside the string.
        codigo = "SELECT * FROM view_nom_seccion_periodo_pago WHERE ide_periodo ='" & Replace(Convert.ToString(dgvPeriodo.Rows(dgvPeriodo.CurrentRow.Index).Cells.Item("ide_periodo").Value), "'", "''") & "'"

        dtPeriodoRegistro = f_dtDataTable(codigo, g_strConexion)
        If dtPeriodoRegistro.Rows.Count > 0 Then
            With f
                ' Dates are written as digits only (two-digit day, two-digit month, four-digit
                ' year), in the order the masked box expects.
                CType(.mskFechaDesde, MaskedTextBox).Text = CDate(dtPeriodoRegistro.Rows(0)("per_desde")).ToString("ddMMyyyy")
                CType(.mskFechaHasta, MaskedTextBox).Text = CDate(dtPeriodoRegistro.Rows(0)("per_hasta")).ToString("ddMMyyyy")
                CType(.cboMes, ComboBox).Text = CStr(dtPeriodoRegistro.Rows(0)("mes_periodo"))
                CType(.cboSeccion, ComboBox).Text = CStr(dtPeriodoRegistro.Rows(0)("nom_seccion"))
                ' Locking the section combo keeps the section of an existing period fixed while it
                ' is being edited.
                CType(.cboSeccion, ComboBox).Enabled = False
            End With
        End If

        g_blnEditando = True
        If f.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            Call Llenar_Periodo()
        End If
        f = Nothing
        ' The grid is reloaded here whatever the dialog returned, so after OK it loads twice.
        Call Llenar_Periodo()
        bar = f_Permiso("Seleccionar", Variables.PERIODO, g_strConexion, dgvPeriodo)
        f_ActBarraGeneral(bar, ts, tsmRegistro, dgvPeriodo)
        If Not bar.PermisoSelect Then Me.Close()

        Exit Sub
Err_Renamed:
        Dim msg As String = ""
        ' Errors go to pg.f_blnError, and the handler exits in every case.
        If pg.f_blnError(msg) Then Exit Sub
    End Sub

    Private Sub tsmEliminar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        On Error GoTo Err_Renamed
        ' An empty grid has no CurrentRow, which the delete statement and the later row removal
        ' both depend on.
        If dgvPeriodo.RowCount = 0 Then Exit Sub
        Dim bar As clsPermiso
        bar = f_Permiso("delete", Variables.PERIODO, g_strConexion, dgvPeriodo)
        f_ActBarraGeneral(bar, ts, tsmRegistro, dgvPeriodo)
        If Not bar.PermisoDelete Then Exit Sub

        If MsgBox("Desea eliminar el registro seleccionado.", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, g_strApp) = MsgBoxResult.No Then Exit Sub
        ' The delete runs inside a transaction stored in the global g_Tran, so the error handler
        ' can reach it for rollback.
        g_Tran = cn.BeginTransaction

        f_intSQL("DELETE FROM nom_periodo_liquidacion_pago WHERE ide_periodo ='" & Replace(Convert.ToString(dgvPeriodo.Rows(dgvPeriodo.CurrentRow.Index).Cells.Item("ide_periodo").Value), "'", "''") & "'", cn, g_Tran)

        g_Tran.Commit()
        ' After the commit, the row is removed from the grid directly instead of reloading the
        ' whole list.
        dgvPeriodo.Rows.RemoveAt(dgvPeriodo.CurrentRow.Index)
        bar = f_Permiso("Seleccionar", Variables.PERIODO, g_strConexion, dgvPeriodo)
        f_ActBarraGeneral(bar, ts, tsmRegistro, dgvPeriodo)
        If Not bar.PermisoSelect Then Me.Close() : Exit Sub
        Exit Sub
Err_Renamed:
        Dim msg As String = ""
        ' The open transaction is passed to DeshacerTransaccion only when pg.f_blnError returns
        ' True.
        If pg.f_blnError(msg) Then DeshacerTransaccion(g_Tran)
    End Sub

    ''' <summary>
    ''' Closes the MDI parent, which ends the whole application window and not only this form.
    ''' </summary>
    Private Sub tsmSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        mdinomina.Close()
    End Sub
    ''' <summary>
    ''' This handler has no Handles clause. It is reached only through the toolbar button wired in
    ''' VisibleMenu.
    ''' </summary>
    Private Sub tsmCerrar_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub Llenar_Periodo()

        On Error GoTo Err_Renamed

        ' Rows are kept when the year of per_desde equals g_intAñoTrabajo. The CASE turns
        ' per_cerrado 'S' into 'Si' and any other value, including null, into 'No'.
        m_strSQL = "SELECT * ,CASE per_cerrado WHEN 'S' THEN 'Si' ELSE 'No' END AS periodo_cerrado FROM view_nom_seccion_periodo_pago WHERE YEAR(per_desde) = '" & g_intAñoTrabajo & "'"

        With Me.dgvPeriodo
            ' The result set is filled into a table named "c", and DataMember must name that same
            ' table for the grid to bind to it.
            .DataSource = f_dsDataSet(m_strSQL, "c", cn, Nothing)
            .DataMember = "c"
        End With

        Exit Sub
Err_Renamed:
        Dim msg As String = ""
        If pg.f_blnError(msg) Then Exit Sub
    End Sub
End Class
