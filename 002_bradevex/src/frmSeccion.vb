''' <summary>
''' Lists payroll sections from view_nom_nomina_clase_seccion in a grid and lets the user add, edit
''' and delete them. Each action first asks SqlS.f_Permiso for a permission and passes it to
''' SqlS.f_ActBarraGeneral, which also updates the local strip and menu. While the form is active it
''' puts its own buttons on the parent mdinomina toolbar and takes them off when deactivated. Shown
''' runs the first Select check and sets m_blnMostrado so later Activated events repeat it. New and
''' Modify open frmSeccionRegistro as a dialog, using g_blnEditando to pick the mode, and reload the
''' grid through Llenar_Seccion.
''' </summary>
Public Class frmSeccion
    ''' <summary>
    ''' False until Shown has run. Activated fires before Shown on first display, so this flag keeps
    ''' Activated from repeating the initial permission check.
    ''' </summary>
    Private m_blnMostrado As Boolean
    Private m_strSQL As String
    Private m_strReporte As String

    ''' <summary>
    ''' Hides the local strip and removes this form's buttons from the parent toolbar, so another
    ''' child form can add its own.
    ''' </summary>
    Private Sub frm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ts.Visible = False
        VisibleMenu(False)
    End Sub

    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ts.Visible = True
        VisibleMenu(True)
        If m_blnMostrado Then
            Dim lng_Permiso As clsPermiso = SqlS.f_Permiso("Seleccionar", Variables.SECCION_NOMINA, g_strConexion, dgvSeccion)
            ' Losing Select permission while the form was inactive closes it on return.
            If Not SqlS.f_ActBarraGeneral(lng_Permiso, ts, tsmRegistro, dgvSeccion).PermisoSelect Then
                Me.Close()
            End If
        End If
    End Sub

    Private WithEvents tsb As ToolStripButton
    Private tsbSep As ToolStripSeparator
    ''' <summary>
    ''' With True, adds New, Modify, Delete and Close buttons with separators to the parent toolbar,
    ''' each wired to the same handler as its menu item. With False, looks items up by Name and
    ''' disposes them, which also takes them off the bar.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        With mdinomina.tsBarra
            ' Any step that raises an error is skipped and the next one runs, so one failing
            ' lookup or Dispose does not stop the rest.
            On Error Resume Next
            If Visible Then
                ' The tsb field is reused for every button, so after this block it refers only to
                ' the Close button.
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
                tsbSep.Name = "tsbSep2"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbCerrar"
                tsb.Text = "Cerrar"
                tsb.Image = My.Resources.Recursos.cerrar24
                AddHandler tsb.Click, AddressOf tsmCerrar_Click
                .Items.Add(tsb)

            Else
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

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With Me
            .WindowState = FormWindowState.Normal
            With .dgvSeccion
                ' The key column stays in the grid, hidden, because Modify and Delete read the
                ' selected record's id from it.
                .Columns("ide_seccion").Visible = False
                .AutoGenerateColumns = False
            End With
        End With
        Llenar_Seccion()
    End Sub

    Private Sub frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim lng_Permiso As clsPermiso = SqlS.f_Permiso("Seleccionar", Variables.SECCION_NOMINA, g_strConexion, dgvSeccion)
        If Not SqlS.f_ActBarraGeneral(lng_Permiso, ts, tsmRegistro, dgvSeccion).PermisoSelect Then
            Me.Close()
        End If

        ' Load forced Normal; the form is maximized only after the permission check has passed.
        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True
    End Sub


    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ts.Visible = False
        Me.Dispose()
    End Sub

    Private Sub tsmNuevo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        Dim lng_Permiso As clsPermiso = SqlS.f_Permiso("Insertar", Variables.SECCION_NOMINA, g_strConexion, dgvSeccion)
        If Not SqlS.f_ActBarraGeneral(lng_Permiso, ts, tsmRegistro, dgvSeccion).PermisoInsert Then
            Exit Sub
        End If

        ' False tells frmSeccionRegistro it is creating a record rather than editing one.
        g_blnEditando = False
        With frmSeccionRegistro
            Select Case .ShowDialog
                Case Windows.Forms.DialogResult.OK
                    Llenar_Seccion()
            End Select
        End With

        ' Permissions are read again after the dialog closes and the form closes if Select is no
        ' longer allowed.
        lng_Permiso = SqlS.f_Permiso("Seleccionar", Variables.SECCION_NOMINA, g_strConexion, dgvSeccion)
        If Not SqlS.f_ActBarraGeneral(lng_Permiso, ts, tsmRegistro, dgvSeccion).PermisoSelect Then
            Me.Close()
        End If
    End Sub

    Private Sub tsmModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        On Error GoTo Err_Main
        Dim lng_Permiso As clsPermiso
        ' With an empty grid there is no current row to edit.
        If dgvSeccion.RowCount = 0 Then Exit Sub
        With frmSeccionRegistro
            lng_Permiso = SqlS.f_Permiso("actualizar", Variables.SECCION_NOMINA, g_strConexion, dgvSeccion)
            If Not SqlS.f_ActBarraGeneral(lng_Permiso, ts, tsmRegistro, dgvSeccion).PermisoUpdate Then
                Exit Sub
            End If

            Dim m_dtTabla As DataTable
            ' Single quotes in the id are doubled so it fits inside the SQL literal, for example
            ' a'b becomes a''b. Appending "" turns a null cell into an empty string.
            m_dtTabla = SqlS.f_dtDataTable("SELECT * FROM view_nom_nomina_clase_seccion WHERE ide_seccion ='" & Replace(CStr(dgvSeccion.Rows(dgvSeccion.CurrentRow.Index).Cells("ide_seccion").Value & ""), "'", "''") & "'", g_strConexion)
            If m_dtTabla.Rows.Count > 0 Then
                With frmSeccionRegistro
                    .txtNombreSeccion.Text = m_dtTabla.Rows(0).Item("nom_seccion")
                    .cboClaseNomina.Text = m_dtTabla.Rows(0).Item("nom_clase_nomina")
                    ' The payroll class is shown but locked, so an edit can only change the
                    ' section name.
                    .cboClaseNomina.Enabled = False
                End With
            End If

            ' True tells the dialog it is editing the record loaded above.
            g_blnEditando = True
            Select Case .ShowDialog
                Case Windows.Forms.DialogResult.OK
                    Llenar_Seccion()
            End Select

        End With
        ' The grid is reloaded whatever the dialog returned.
        Llenar_Seccion()
        lng_Permiso = SqlS.f_Permiso("Seleccionar", Variables.SECCION_NOMINA, g_strConexion, dgvSeccion)
        If Not SqlS.f_ActBarraGeneral(lng_Permiso, ts, tsmRegistro, dgvSeccion).PermisoSelect Then
            Me.Close()
        End If
' The normal path also falls into this label, so f_blnError is called after every run.
Err_Main:
        f_blnError("")
    End Sub

    Private Sub tsmEliminar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        On Error GoTo Err_Main
        If dgvSeccion.RowCount = 0 Then Exit Sub
        Dim lng_Permiso As clsPermiso = SqlS.f_Permiso("delete", Variables.SECCION_NOMINA, g_strConexion, dgvSeccion)
        If Not SqlS.f_ActBarraGeneral(lng_Permiso, ts, tsmRegistro, dgvSeccion).PermisoDelete Then
            Exit Sub
        End If

        ' DefaultButton2 makes No the default answer.
        If MsgBox("Desea eliminar el registro seleccionado.", MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.YesNo Or MsgBoxStyle.Question, g_strApp) = MsgBoxResult.No Then
            Exit Sub
        End If

        ' The delete runs in a transaction on the shared connection cn, kept in g_Tran so the
        ' handler below can undo it.
        g_Tran = cn.BeginTransaction
        SqlS.f_intSQL("DELETE FROM nom_nomina_seccion WHERE ide_seccion ='" & Replace(CStr(dgvSeccion.Rows(dgvSeccion.CurrentRow.Index).Cells("ide_seccion").Value & ""), "'", "''") & "'", cn, g_Tran)
        g_Tran.Commit()
        ' The row is removed from the grid directly instead of reloading from the database.
        dgvSeccion.Rows.RemoveAt(dgvSeccion.CurrentRow.Index)

        lng_Permiso = SqlS.f_Permiso("Seleccionar", Variables.SECCION_NOMINA, g_strConexion, dgvSeccion)
        If Not SqlS.f_ActBarraGeneral(lng_Permiso, ts, tsmRegistro, dgvSeccion).PermisoSelect Then
            Me.Close()
            Exit Sub
        End If

Err_Main:
        ' The transaction is rolled back only when f_blnError returns True.
        If f_blnError("") = True Then
            SqlS.DeshacerTransaccion(g_Tran)
        End If

    End Sub


    Private Sub tsmSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        ' Exit closes the whole MDI parent, not just this form.
        mdinomina.Close()
    End Sub

    ''' <summary>
    ''' Has no Handles clause; it is reached only through the AddHandler in VisibleMenu.
    ''' </summary>
    Private Sub tsmCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub Llenar_Seccion()
        On Error GoTo Err_Main
        m_strSQL = "SELECT * FROM view_nom_nomina_clase_seccion"
        With dgvSeccion
            ' f_dsDataSet fills a table named "c", which DataMember then selects as the grid's
            ' source.
            .DataSource = SqlS.f_dsDataSet(m_strSQL, "c", cn, Nothing)
            .DataMember = "c"
        End With

Err_Main:
        f_blnError("")
    End Sub

End Class
