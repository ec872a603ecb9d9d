''' <summary>
''' Lists the rows of nom_porcentaje_descuentos in dgvPeriodo and lets the user add, edit or delete
''' them through the frmporcentajeRegistro dialog. Each action first asks SqlS.f_ActBarraGeneral
''' with a permission built by SqlS.f_Permiso. After each add, edit or delete, the Seleccionar
''' permission is checked again, so the form closes once reading is no longer allowed. While the
''' form is active it places its own buttons on the mdinomina toolbar and removes them on
''' deactivation. Load fills the grid, Shown makes the first permission check and sets
''' m_blnMostrado, and from then on every activation repeats that check.
''' </summary>
Public Class frmporcentaje

    ''' <summary>
    ''' Set True at the end of frm_Shown; until then frm_Activated skips its permission check,
    ''' because Shown makes that check on first display.
    ''' </summary>
    Private m_blnMostrado As Boolean
    Private m_strSQL As String
    Private m_strReporte As String
    ''' <summary>
    ''' Holds only the most recently created toolbar button; it is reassigned for each button, and
    ''' clicks are wired with AddHandler, not through WithEvents.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    Private tsbSep As ToolStripSeparator


    Private Sub frm_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        ' Hides ts and takes this form's buttons off the shared toolbar when another window gets
        ' focus.
        ts.Visible = False
        VisibleMenu(False)
    End Sub

    Private Sub frm_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ts.Visible = True
        VisibleMenu()
        If m_blnMostrado Then
            ' Repeats the select permission check on every later activation, so the form closes if
            ' that permission was lost in the meantime.
            If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.PERIODO, Variables.g_strConexion, dgvPeriodo), Variables.ts, tsmRegistro, dgvPeriodo).PermisoSelect Then
                Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' With Visible True it builds the Nuevo, Modificar, Eliminar and Cerrar buttons and two
    ''' separators on mdinomina.tsBarra, each tied to the matching menu handler; with False it
    ''' disposes items looked up by name. New buttons are added on every activation, so removing
    ''' them on deactivation keeps them from piling up.
    ''' </summary>
    Private Sub VisibleMenu(Optional Visible As Boolean = True)
        With mdinomina.tsBarra
            ' Under On Error Resume Next a failing line does not stop the steps after it.
            On Error Resume Next

            If Visible Then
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

    Private Sub frm_Load(sender As Object, e As EventArgs) Handles Me.Load
        WindowState = FormWindowState.Normal

        With dgvPeriodo
            ' The hidden key column is still read by edit and delete. Turning AutoGenerateColumns
            ' off keeps the bound data set from adding columns beyond the designed ones.
            .Columns("ide_periodo").Visible = False
            .AutoGenerateColumns = False
        End With


        Llenar_Periodo()
    End Sub

    Private Sub frm_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        ' First permission check; when select is denied the form closes before it is maximized and
        ' before m_blnMostrado is set.
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.PERIODO, Variables.g_strConexion, dgvPeriodo), Variables.ts, tsmRegistro, dgvPeriodo).PermisoSelect Then
            Close()
        End If

        WindowState = FormWindowState.Maximized
        m_blnMostrado = True
    End Sub

    Private Sub frmporcentaje_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ts.Visible = False
        ' Disposes the form after closing, so each opening needs a new instance.
        Dispose()
    End Sub

    Private Sub tsmNuevo_Click(sender As Object, e As EventArgs) Handles tsmNuevo.Click

        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Insertar", Variables.PERIODO, Variables.g_strConexion, dgvPeriodo), Variables.ts, tsmRegistro, dgvPeriodo).PermisoInsert Then

            ' False marks insert mode; the grid reloads only when the dialog returns OK.
            g_blnEditando = False
            If frmporcentajeRegistro.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Llenar_Periodo()
            End If


            'Seleccionar
            If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.PERIODO, Variables.g_strConexion, dgvPeriodo), Variables.ts, tsmRegistro, dgvPeriodo).PermisoSelect Then
                Close()
            End If

        End If
    End Sub

    Private Sub tsmModificar_Click(sender As Object, e As EventArgs) Handles tsmModificar.Click
        On Error GoTo L0

        ' Uses the default instance of the dialog, the same object filled through the With block
        ' below.
        Dim frmPor As frmporcentajeRegistro = frmporcentajeRegistro
        Dim dtPorcentaje As DataTable

        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("actualizar", Variables.PERIODO, Variables.g_strConexion, dgvPeriodo), Variables.ts, tsmRegistro, dgvPeriodo).PermisoUpdate Then
            Exit Sub
        End If

        ' The hidden ide_periodo value is matched against ide_porcentaje; single quotes are
        ' doubled, so a key O'1 becomes 'O''1' in the statement.
        dtPorcentaje = SqlS.f_dtDataTable("SELECT * FROM nom_porcentaje_descuentos WHERE ide_porcentaje ='" & Convert.ToString(dgvPeriodo.Rows(dgvPeriodo.CurrentRow.Index).Cells("ide_periodo").Value).Replace("'", "''") & "'", Variables.g_strConexion)

        ' With no matching row the dialog still opens, showing whatever its fields already hold.
        If dtPorcentaje.Rows.Count > 0 Then

            With frmporcentajeRegistro

                .año_porcentaje.Text = dtPorcentaje.Rows(0)("año_porcentaje")
                .por_salud_empleado.Text = dtPorcentaje.Rows(0)("por_salud_empleado")
                .por_salud_empleador.Text = dtPorcentaje.Rows(0)("por_salud_empleador")
                .por_pension_empleado.Text = dtPorcentaje.Rows(0)("por_pension_empleado")
                .por_pension_empleador.Text = dtPorcentaje.Rows(0)("por_pension_empleador")
                .por_fondo_solidaridad.Text = dtPorcentaje.Rows(0)("por_fondo_solidaridad")
                .por_cesantias.Text = dtPorcentaje.Rows(0)("por_cesantias")
                .por_cesantias_intereces.Text = dtPorcentaje.Rows(0)("por_cesantias_intereces")
                .por_primaservicios.Text = dtPorcentaje.Rows(0)("por_primaservicios")

            End With

        End If

        ' Edit mode; tsmNuevo_Click sets the same flag False before showing this dialog.
        g_blnEditando = True
        If frmPor.ShowDialog = Windows.Forms.DialogResult.OK Then
            Llenar_Periodo()
        End If
        frmPor = Nothing
        ' Reloads again whatever the dialog returned, so after OK the grid is filled twice.
        Llenar_Periodo()
        'Seleccionar
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.PERIODO, Variables.g_strConexion, dgvPeriodo), Variables.ts, tsmRegistro, dgvPeriodo).PermisoSelect Then
            Close()
        End If
' Reached both on error and on normal completion, so pg.f_blnError runs with an empty message
' either way.
L0:
        Dim strMsg = ""
        pg.f_blnError(strMsg)
    End Sub

    Private Sub tsmEliminar_Click(sender As Object, e As EventArgs) Handles tsmEliminar.Click
        On Error GoTo L0

        ' An empty grid exits before any permission check or prompt.
        If dgvPeriodo.RowCount = 0 Then Exit Sub

        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("delete", Variables.PERIODO, Variables.g_strConexion, dgvPeriodo), Variables.ts, tsmRegistro, dgvPeriodo).PermisoDelete Then
            Exit Sub
        End If

        ' vbDefaultButton2 makes No the default answer.
        If MsgBox("Desea eliminar el registro seleccionado.", vbQuestion + vbDefaultButton2 + vbYesNo, Variables.g_strApp) = vbNo Then
            Exit Sub
        End If

        ' The delete runs inside a transaction on Variables.cn; any error jumps to L0 before the
        ' commit and before the grid row is removed.
        Variables.g_Tran = cn.BeginTransaction()

        SqlS.f_intSQL("DELETE FROM nom_porcentaje_descuentos WHERE ide_porcentaje ='" & Convert.ToString(dgvPeriodo.Rows(dgvPeriodo.CurrentRow.Index).Cells("ide_periodo").Value).Replace("'", "''") & "'", Variables.cn, g_Tran)

        g_Tran.Commit()

        ' The row leaves the grid only after the commit, so the grid is not reloaded.
        dgvPeriodo.Rows.RemoveAt(dgvPeriodo.CurrentRow.Index)

        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.PERIODO, Variables.g_strConexion, dgvPeriodo), Variables.ts, tsmRegistro, dgvPeriodo).PermisoSelect Then
            Close()
            Exit Sub
        End If

L0:
        Dim strMsg = ""
        ' The result of pg.f_blnError decides whether the open transaction is rolled back.
        If pg.f_blnError(strMsg) Then
            SqlS.DeshacerTransaccion(Variables.g_Tran)
        End If
    End Sub

    ''' <summary>
    ''' Closes the MDI parent mdinomina, not only this form.
    ''' </summary>
    Private Sub tsmSalir_Click(sender As Object, e As EventArgs) Handles tsmSalir.Click
        mdinomina.Close()
    End Sub

    ''' <summary>
    ''' Has no Handles clause; it is reached only through the Cerrar toolbar button wired in
    ''' VisibleMenu.
    ''' </summary>
    Private Sub tsmCerrar_Click(sender As Object, e As EventArgs)
        Close()
    End Sub
    Private Sub Llenar_Periodo()
        On Error GoTo L0

        m_strSQL = "SELECT * FROM nom_porcentaje_descuentos "

        With dgvPeriodo
            ' The query result lands in a table named "c", and DataMember picks that table for the
            ' grid.
            .DataSource = SqlS.f_dsDataSet(m_strSQL, "c", Variables.cn)
            .DataMember = "c"
        End With
L0:
        Dim strMsg = ""
        pg.f_blnError(strMsg)
    End Sub

    Private Sub dgvPeriodo_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPeriodo.CellContentClick

    End Sub
End Class
