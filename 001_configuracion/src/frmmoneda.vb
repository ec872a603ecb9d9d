Imports System.Data.SqlClient
Public Class frmmoneda
    ''' <summary>
    ''' Index of the grid row most recently entered, set by dgvmoneda_RowEnter; the delete and
    ''' modify handlers read the key cell of this row.
    ''' </summary>
    Private m_strSQL As String
    Private m_intRow As Int32
    ''' <summary>
    ''' Set to True at the end of frmmoneda_Shown, so frmmoneda_Activated only rechecks permission
    ''' after the form has been shown once.
    ''' </summary>
    Private m_blnMostrado As Boolean
    ''' <summary>
    ''' Reused for every button built in VisibleMenu; each button is wired with AddHandler, so it
    ''' keeps its handler after this field moves on to the next button.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    Private tsbSep As ToolStripSeparator
    'Mostrar los botones de las opciones en la barra de herramientas
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        ' Any step that raises an error is skipped and the following steps still run.
        On Error Resume Next
        With ts
            If Visible = True Then
                tsmNuevo.Image = My.Resources.Recurso.nuevo24
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep1"
                .Items.Add(tsbSep)
                'Modificar
                tsb = New ToolStripButton
                tsb.Name = "tsbModificar"
                tsb.Text = "Modificar"
                tsb.Image = My.Resources.Recurso.modificar24
                AddHandler tsb.Click, AddressOf tsmModificar_Click
                .Items.Add(tsb)
                tsmModificar.Image = My.Resources.Recurso.modificar24
                'Eliminar
                tsb = New ToolStripButton
                tsb.Name = "tsbEliminar"
                tsb.Text = "Eliminar"
                tsb.Image = My.Resources.Recurso.eliminar24
                AddHandler tsb.Click, AddressOf tsmEliminar_Click
                .Items.Add(tsb)
                tsmEliminar.Image = My.Resources.Recurso.eliminar24
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep3"
                .Items.Add(tsbSep)
                'Refrescar
                tsb = New ToolStripButton
                tsb.Name = "tsbRefrescar"
                tsb.Text = "Refrescar"
                tsb.Image = My.Resources.Recurso.refrescar24
                AddHandler tsb.Click, AddressOf tsmRefrescar_Click
                .Items.Add(tsb)
                tsmRefrescar.Image = My.Resources.Recurso.refrescar24
                'Separador
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep4"
                .Items.Add(tsbSep)
                'Imprimir
                tsb = New ToolStripButton
                tsb.Name = "tsbImprimir"
                tsb.Text = "Imprimir"
                tsb.Image = My.Resources.Recurso.imprimir24
                AddHandler tsb.Click, AddressOf tsmImprimir_Click
                .Items.Add(tsb)
                tsmImprimir.Image = My.Resources.Recurso.imprimir24
                'Separador
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep5"
                .Items.Add(tsbSep)
                'Cerrar
                tsb = New ToolStripButton
                tsb.Name = "tsbCerrar"
                tsb.Text = "Cerrar"
                tsb.Image = My.Resources.Recurso.cerrar24
                AddHandler tsb.Click, AddressOf tsmCerrar_Click
                .Items.Add(tsb)
            Else
                ' Disposing an item also takes it off ts, reversing what the True branch added.
                .Items("tsbNuevo").Dispose()
                .Items("tsbSep1").Dispose()
                .Items("tsbModificar").Dispose()
                .Items("tsbEliminar").Dispose()
                .Items("tsbSep2").Dispose()
                .Items("tsbBuscar").Dispose()
                .Items("tsbSep3").Dispose()
                .Items("tsbImprimir").Dispose()
                .Items("tsbSep4").Dispose()
                .Items("tsbRefrescar").Dispose()
                .Items("tsbSep5").Dispose()
                .Items("tsbCerrar").Dispose()
            End If
            ' Runs in both branches, so the exit menu item always gets its image.
            tsmSalir.Image = My.Resources.Recurso.salir24
        End With
    End Sub
    ''' <summary>
    ''' Checks Select permission through f_Permiso and f_ActBarraGeneral, which also receives the
    ''' toolbar, tsmRegistro and the grid. If permission is denied it returns before loading.
    ''' Otherwise it reloads the grid and repeats the same check with the new rows in place.
    ''' </summary>
    Public Sub Refrescar()
        Dim permiso As clsPermiso = SqlS.f_Permiso("Seleccionar", _
            Variables.TNiveles.clase, g_strConexion, dgvmoneda)
        If SqlS.f_ActBarraGeneral(permiso, ts, tsmRegistro, dgvmoneda).PermisoSelect = False Then Exit Sub
        LLenarmoneda()
        permiso = SqlS.f_Permiso("Seleccionar", _
            Variables.TNiveles.clase, g_strConexion, dgvmoneda)
        If SqlS.f_ActBarraGeneral(permiso, ts, tsmRegistro, dgvmoneda).PermisoSelect = False Then
        End If
    End Sub
    Private Sub frmmoneda_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles Me.Deactivate
        ts.Visible = False
        VisibleMenu(False)
    End Sub
    Private Sub frmmoneda_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        With dgvmoneda
            ' Only the columns defined on the grid are shown; the dataset's columns do not add new
            ' ones.
            .AutoGenerateColumns = False
        End With
        LLenarmoneda()
    End Sub
    Private Sub LLenarmoneda()
        ' An error jumps to L0, and a normal run also falls through to L0, so f_blnError("") runs
        ' on both paths.
        On Error GoTo L0
        With dgvmoneda
            ' Rows come sorted by nom_moneda; DataMember picks the table named "moneda" inside the
            ' returned dataset.
            .DataSource = SqlS.f_dsDataSet("SELECT * FROM moneda ORDER BY nom_moneda", "moneda", Variables.cn, Nothing)
            .DataMember = "moneda"
            .Refresh()
        End With
L0:     pg.f_blnError("")
    End Sub
    Private Sub frmmoneda_Activated(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles Me.Activated
        ' Shows the shared toolbar and adds this form's buttons each time the form gains focus.
        ts.Visible = True
        VisibleMenu()

        ' Before the first Shown this check is skipped; after that, losing Select permission
        ' closes the form on reactivation.
        If m_blnMostrado = True Then
            Dim permiso As clsPermiso = SqlS.f_Permiso("Seleccionar", _
                Variables.TNiveles.clase, Variables.g_strConexion, dgvmoneda)
            If SqlS.f_ActBarraGeneral(permiso, Variables.ts, tsmRegistro, dgvmoneda).PermisoSelect = False Then
                Me.Close()
            End If
        End If
    End Sub
    Private Sub dgvmoneda_RowEnter(ByVal sender As Object, ByVal e As _
  System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvmoneda.RowEnter
        m_intRow = e.RowIndex
    End Sub
    Private Sub frmmoneda_Shown(ByVal sender As Object, ByVal e As System.EventArgs) _
   Handles Me.Shown
        ' If Select is denied the form is disposed, yet the flag and window state below are still
        ' assigned afterwards.
        Dim permiso As clsPermiso = SqlS.f_Permiso("Seleccionar", _
            Variables.TNiveles.clase, Variables.g_strConexion, dgvmoneda)
        If SqlS.f_ActBarraGeneral(permiso, Variables.ts, tsmRegistro, dgvmoneda).PermisoSelect = False Then
            Me.Dispose()
        End If
        Me.m_blnMostrado = True
        Me.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub frmmoneda_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Hides the shared toolbar so it does not stay visible after this form is gone.
        ts.Visible = False
        Me.Dispose()
    End Sub
    Private Sub tsmNuevo_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles tsmNuevo.Click
        ' Requires Insert permission; when it is denied, the form is disposed rather than just
        ' skipping the action.
        Dim permiso As clsPermiso = SqlS.f_Permiso("Insertar", _
            Variables.TNiveles.clase, Variables.g_strConexion, dgvmoneda)
        If SqlS.f_ActBarraGeneral(permiso, Variables.ts, tsmRegistro, dgvmoneda).PermisoInsert = False Then
            Me.Dispose()
            Exit Sub
        End If
        ' Cleared before the modal registration dialog opens; tsmModificar_Click sets the same
        ' shared flag to True for editing.
        Variables.g_blnEditando = False
        frmmonedaRegistro.ShowDialog()
        permiso = SqlS.f_Permiso("Seleccionar", Variables.TNiveles.clase, _
            Variables.g_strConexion, dgvmoneda)
        If SqlS.f_ActBarraGeneral(permiso, Variables.ts, tsmRegistro, dgvmoneda).PermisoSelect = False Then
            Me.Dispose()
        End If
    End Sub

    Private Sub tsmEliminar_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles tsmEliminar.Click 'Boton Eliminar en la Barra de Herramientas
        ' Errors jump to L0, and the normal path also reaches L0, where f_blnError decides whether
        ' g_Tran is rolled back.
        On Error GoTo L0
        Dim permiso As clsPermiso = SqlS.f_Permiso("Eliminar", Variables.TNiveles.clase, _
            Variables.g_strConexion, dgvmoneda)
        If SqlS.f_ActBarraGeneral(permiso, Variables.ts, tsmRegistro, dgvmoneda).PermisoDelete = False Then
            Me.Dispose()
            Exit Sub
        End If
        ' Nothing to delete in an empty grid, and m_intRow would not point at a row.
        If dgvmoneda.RowCount = 0 Then Exit Sub


        ' DefaultButton2 makes No the default answer, so pressing Enter cancels.
        If MsgBox("Desea eliminar el registro seleccionado.", _
                    MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or _
                    MsgBoxStyle.DefaultButton2, My.Application.Info.ProductName) = _
                MsgBoxResult.No Then Exit Sub
        ' The delete runs in a transaction on the shared connection cn and is committed before the
        ' grid is changed.
        Variables.g_Tran = Variables.cn.BeginTransaction()
        ' Single quotes in the key are doubled so it stays inside the quoted literal; for example
        ' O'Neil becomes O''Neil.
        SqlS.f_intSQL("DELETE FROM moneda WHERE ide_moneda ='" & _
                Replace(dgvmoneda.Rows(m_intRow).Cells("cod_cargo").Value.ToString, "'", "''") & _
                "'", Variables.cn, Variables.g_Tran)
        Variables.g_Tran.Commit()
        ' The row is removed locally, and then the grid is rebound from the database so it matches
        ' the table.
        dgvmoneda.Rows.RemoveAt(m_intRow)
        With dgvmoneda
            .DataSource = SqlS.f_dsDataSet("SELECT * FROM moneda ORDER BY nom_moneda", "moneda", Variables.cn, Nothing)
            .DataMember = "moneda"
        End With
        permiso = SqlS.f_Permiso("Seleccionar", _
            Variables.TNiveles.clase, Variables.g_strConexion, dgvmoneda)
        If SqlS.f_ActBarraGeneral(permiso, Variables.ts, tsmRegistro, dgvmoneda).PermisoSelect = False Then
            Me.Dispose()
        End If
' Rolls back the shared transaction only when f_blnError reports an error.
L0:     If pg.f_blnError("") Then
            SqlS.DeshacerTransaccion(Variables.g_Tran)
        End If
    End Sub
    Private Sub tsmImprimir_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles tsmImprimir.Click
        ' This permission check comes before On Error, so errors raised inside it are not routed
        ' to L0.
        Dim permiso As clsPermiso = SqlS.f_Permiso("Seleccionar", _
            Variables.TNiveles.clase, Variables.g_strConexion, dgvmoneda)
        If SqlS.f_ActBarraGeneral(permiso, Variables.ts, tsmRegistro, dgvmoneda).PermisoSelect = False Then
            Exit Sub
        End If
        On Error GoTo L0
        ' Uses the default instance of frmReporteNet and loads the report file from the Reportes
        ' folder under the application directory.
        With frmReporteNet
            Cursor.Current = Cursors.WaitCursor
            .Text = "Cargos"
            With .g_Reporte
                .Load(My.Application.Info.DirectoryPath & "\Reportes\cargo.rpt", _
                    CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
                ' The values are upper-cased and wrapped in single quotes so the report formula
                ' treats them as string literals.
                .DataDefinition.FormulaFields("Entidad").Text = _
                    "'" & UCase(Variables.g_strNombreEntidad) & "'"
                .DataDefinition.FormulaFields("Informacion").Text = _
                    "'" & UCase(Variables.g_strInformacion) & "'"
                ' The report receives every row of moneda, with no ordering.
                .SetDataSource(SqlS.f_dtDataTable( _
                    "SELECT * FROM  moneda ", g_strConexion))
            End With
            ' The cursor is restored before the modal dialog, because ShowDialog blocks until the
            ' report window closes.
            Cursor.Current = Cursors.Arrow
            .ShowDialog()
        End With
L0:     pg.f_blnError("")
    End Sub

    Private Sub tsmModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles tsmModificar.Click 'Boton Modificar en la Barra de Herramientas
        Dim dttActividad_economica As DataTable
        ' Requires Update permission; when it is denied, the form is disposed.
        Dim permiso As clsPermiso = SqlS.f_Permiso("Actualizar", _
            Variables.TNiveles.clase, Variables.g_strConexion, dgvmoneda)
        If SqlS.f_ActBarraGeneral(permiso, Variables.ts, tsmRegistro, dgvmoneda).PermisoUpdate = False Then
            Me.Dispose()
            Exit Sub
        End If
        If dgvmoneda.RowCount = 0 Then Exit Sub
        ' Fetches the row whose key matches the selected grid row, doubling quotes the same way as
        ' the delete.
        dttActividad_economica = _
            SqlS.f_dtDataTable("SELECT * FROM moneda" & _
                " WHERE ide_moneda ='" & _
                Replace(dgvmoneda.Rows(m_intRow).Cells("cod_cargo").Value.ToString, "'", "''") & _
                "'", g_strConexion)
        With frmmonedaRegistro
            ' The two combo boxes are filled only when a row is found; otherwise the dialog opens
            ' with whatever text they already hold.
            If dttActividad_economica.Rows.Count > 0 Then
                .cbomoneda.Text = dttActividad_economica.Rows(0).Item("Nom_moneda")
                .cbomonedas.Text = dttActividad_economica.Rows(0).Item("Nom_moneda1")
            End If
            Variables.g_blnEditando = True
            .ShowDialog()
        End With
        ' Reloads the grid once the modal dialog returns, so edits appear immediately.
        LLenarmoneda()
        permiso = SqlS.f_Permiso("Seleccionar", _
            Variables.TNiveles.clase, Variables.g_strConexion, dgvmoneda)
        If SqlS.f_ActBarraGeneral(permiso, Variables.ts, tsmRegistro, dgvmoneda).PermisoSelect = False Then
            Me.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Has no Handles clause; it runs through AddHandler on the Cerrar button built in VisibleMenu.
    ''' </summary>
    Private Sub tsmCerrar_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub tsmSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles tsmSalir.Click
        ' Closes the form mdisysconfiguracion rather than only this form.
        mdisysconfiguracion.Close()
    End Sub
    ''' <summary>
    ''' Reloads first and closes the form if Select is denied, whereas the public Refrescar checks
    ''' permission before loading.
    ''' </summary>
    Private Sub tsmRefrescar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmRefrescar.Click
        LLenarmoneda()
        Dim permiso As clsPermiso = SqlS.f_Permiso("Seleccionar", _
            Variables.TNiveles.clase, Variables.g_strConexion, dgvmoneda)
        If SqlS.f_ActBarraGeneral(permiso, Variables.ts, tsmRegistro, dgvmoneda).PermisoSelect = False Then
            Me.Close()
        End If
    End Sub

    Private Sub dgvmoneda_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvmoneda.CellContentClick

    End Sub
End Class
