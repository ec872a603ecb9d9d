''' <summary>
''' Shows accounting policies in three linked grids. dgvGrupo is bound to the sections in
''' con_seccion_niif. dgvSubgrupo holds the policies of the selected section from
''' con_politicas_niif. dgvcuentas holds the matching con_politicas_seccion_niif rows. Entering a
''' row in one grid clears and refills the next one. LlenarSubgrupo stores the section code in tipo,
''' which Llenarcuentas and the delete handler then use as a filter. Toolbar buttons are built on
''' Activated and removed on Deactivate, and they share the menu items' handlers. New and Modify
''' open frmpoliticasRegistro modally, Delete removes a policy from two tables in one transaction,
''' and Print feeds a Crystal report. After most actions the select permission is checked again and
''' the form closes when it is missing.
''' </summary>
Public Class frmpoliticasniif
    Dim m_strSQL As String
    ''' <summary>
    ''' Stays False until Shown finishes, so Activated skips its permission check on the first
    ''' display and Shown does that check instead.
    ''' </summary>
    Dim m_blnMostrado As Boolean
    Dim m_intRow As Integer
    ''' <summary>
    ''' Holds the section code of the rows currently listed in dgvSubgrupo. It is reset to an empty
    ''' string by LlenarSubgrupo and is only filled when that section has at least one policy.
    ''' </summary>
    Dim tipo As String
    ''' <summary>
    ''' Reused for each button that VisibleMenu creates. The buttons are found again later by Name,
    ''' not through this field.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    Private tsbSep As ToolStripSeparator
    Private Sub tsmModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        Dim dtq As DataTable
        Dim oPermiso As clsPermiso

        ' Update permission gates the edit dialog. The select check after the dialog closes
        ' decides whether this form may stay open.
        oPermiso = SqlS.f_Permiso("Actualizar", mdlVariable.PLAN_CONTABLE, g_strConexion, dgvGrupo, dgvSubgrupo)
        If SqlS.f_ActBarraGeneral(oPermiso, ts, tsmRegistro, dgvSubgrupo).PermisoUpdate Then
            ' Tells the shared dialog it is in edit mode. Nuevo sets the same flag to False.
            g_blnEditando = True
            With frmpoliticasRegistro
                ' Doubling single quotes keeps a code such as O'X inside the SQL literal as
                ' 'O''X'. Appending "" turns a Nothing cell into an empty string. The column
                ' cod_politica_seccion in dgvSubgrupo holds the policy's cod_politica (see
                ' LlenarSubgrupo).
                dtq = SqlS.f_dtDataTable("SELECT * FROM con_politicas_niif WHERE cod_politica ='" & Replace(dgvSubgrupo.Item("cod_politica_seccion", dgvSubgrupo.CurrentRow.Index).Value & "", "'", "''") & "'", g_strConexion)
                .m_strCodigoGrupo = dgvGrupo.Item("cod_seccion", dgvGrupo.CurrentRow.Index).Value
                .txtGrupo.Text = dgvGrupo.Item("nom_seccion", dgvGrupo.CurrentRow.Index).Value
                ' Requires the selected code to exist in con_politicas_niif, because Rows(0)
                ' raises an error on an empty result.
                .txtCodigo.Text = dtq.Rows(0).Item("cod_politica")
                ' The code field is locked while editing, so the policy key in the dialog cannot
                ' be changed.
                pg.Des(.txtCodigo, False)
                .txtsubgrupo.Text = dtq.Rows(0).Item("politica")
                .txtObjetivo.Text = dtq.Rows(0).Item("objetivo")
                .txtalcance.Text = dtq.Rows(0).Item("alcance")
                .txtresponsabilidad.Text = dtq.Rows(0).Item("responsabilidad")
                .txtnormas.Text = dtq.Rows(0).Item("normas")
                .txtdefinicion.Text = dtq.Rows(0).Item("definicion")
                .txtreconocimiento.Text = dtq.Rows(0).Item("reconocimiento")
                .txtmedicion.Text = dtq.Rows(0).Item("medicion")
                .txtotro.Text = dtq.Rows(0).Item("otro")
                .txtObjetivo.Text = dtq.Rows(0).Item("objetivo")
                ' Passes the current section code to the dialog through its own tipo member.
                .tipo = tipo
                .ShowDialog()
            End With

            oPermiso = SqlS.f_Permiso("Seleccionar", mdlVariable.PLAN_CONTABLE, g_strConexion, dgvGrupo, dgvSubgrupo)
            If Not SqlS.f_ActBarraGeneral(oPermiso, ts, tsmRegistro, dgvSubgrupo).PermisoSelect Then
                Me.Close()
            End If
        End If
    End Sub
    Private Sub tsmImprimir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmImprimir.Click
        Dim oPermiso As clsPermiso
        oPermiso = SqlS.f_Permiso("Seleccionar", mdlVariable.PLAN_CONTABLE, g_strConexion, dgvGrupo, dgvSubgrupo)
        If Not SqlS.f_ActBarraGeneral(oPermiso, ts, tsmRegistro, dgvSubgrupo).PermisoSelect Then
            Me.Close()
        Else
            ' Any error from here on jumps to the label below. The label is also reached on the
            ' normal path after the report dialog closes.
            On Error GoTo Err_tsbimprimir_Click
            With frmReporteNet
                ' The wait cursor covers report loading and the data query, and is reset before
                ' the modal viewer opens.
                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                .Text = "politicas"
                With .g_Reporte
                    .Load(My.Application.Info.DirectoryPath & "\Reportes\politicas.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
                    ' Formula fields take Crystal formula text, so each value is wrapped in single
                    ' quotes to become a string literal.
                    .DataDefinition.FormulaFields("Entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
                    .DataDefinition.FormulaFields("Informacion").Text = "'" & UCase(g_strInformacion) & "'"
                    .DataDefinition.FormulaFields("nombre1").Text = "'POLITICAS NIIF'"
                    ' Because both joins are inner joins, a policy with no
                    ' con_politicas_seccion_niif row is left out of the report. A policy with
                    ' several such rows appears once per row.
                    .SetDataSource(SqlS.f_dtDataTable("SELECT dbo.con_politicas_niif.cod_politica, dbo.con_politicas_niif.politica, dbo.con_politicas_niif.anno, dbo.con_politicas_niif.objetivo, dbo.con_politicas_niif.alcance, responsabilidad, dbo.con_politicas_niif.normas, definicion, reconocimiento, medicion, otro, dbo.con_politicas_seccion_niif.cod_politica_seccion, dbo.con_politicas_seccion_niif.nom_politica_seccion, dbo.con_seccion_niif.cod_seccion, dbo.con_seccion_niif.nom_seccion FROM dbo.con_politicas_niif INNER JOIN dbo.con_politicas_seccion_niif ON dbo.con_politicas_niif.cod_politica = dbo.con_politicas_seccion_niif.cod_politica INNER JOIN dbo.con_seccion_niif ON dbo.con_politicas_niif.cod_seccion = dbo.con_seccion_niif.cod_seccion ORDER BY cod_politica, politica", g_strConexion))
                End With

                System.Windows.Forms.Cursor.Current = Cursors.Arrow

                .ShowDialog()
            End With
Err_tsbimprimir_Click:
            ' Runs on both the success and error paths, so the main window is re-enabled either
            ' way.
            mdiContabilidad.Enabled = True
            If f_blnError() = True Then

            End If
        End If
    End Sub

    Private Sub frmpoliticasniif_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ' Removes the buttons added on Activated, so switching between child forms never leaves
        ' this form's buttons on ts.
        VisibleMenu(False)
    End Sub

    Private Sub frmpoliticasniif_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        With dgvGrupo
            ' Only the columns defined in the designer are shown. Without this line the bound
            ' DataSet would add one column per table field.
            .AutoGenerateColumns = False
        End With
        LlenarGrupo()
    End Sub

    Private Sub frmpoliticasniif_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Dim oPermiso As clsPermiso
        VisibleMenu()
        ts.Visible = True
        ' Skips the check during the first activation, which happens before Shown.
        If m_blnMostrado Then
            oPermiso = SqlS.f_Permiso("Seleccionar", mdlVariable.PLAN_CONTABLE, g_strConexion, dgvGrupo, dgvSubgrupo)
            If Not SqlS.f_ActBarraGeneral(oPermiso, ts, tsmRegistro, dgvSubgrupo).PermisoSelect Then
                Me.Close()
            End If
        End If
    End Sub

    Private Sub frmpoliticasniif_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim oPermiso As clsPermiso
        oPermiso = SqlS.f_Permiso("Seleccionar", mdlVariable.PLAN_CONTABLE, g_strConexion, dgvGrupo, dgvSubgrupo)
        If Not SqlS.f_ActBarraGeneral(oPermiso, ts, tsmRegistro, dgvSubgrupo).PermisoSelect Then
            Me.Dispose()
        End If
        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True
    End Sub

    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        ' Errors are ignored, so a missing image or a name not found during removal does not stop
        ' the remaining steps.
        On Error Resume Next
        With ts
            If Visible = True Then
                ' Each button is wired with AddHandler to the matching menu item's Click handler,
                ' so toolbar and menu run the same code.
                tsb = New ToolStripButton
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = frmImg.img.Images("nuevo")
                AddHandler tsb.Click, AddressOf tsmNuevo_Click
                .Items.Add(tsb)
                tsmNuevo.Image = frmImg.img.Images("nuevo")

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep1"
                .Items.Add(tsbSep)
                tsb = New ToolStripButton
                tsb.Name = "tsbModificar"
                tsb.Text = "Modificar"
                tsb.Image = frmImg.img.Images("modificar")
                AddHandler tsb.Click, AddressOf tsmModificar_Click
                .Items.Add(tsb)
                tsmModificar.Image = frmImg.img.Images("modificar")
                tsb = New ToolStripButton
                tsb.Name = "tsbEliminar"
                tsb.Text = "Eliminar"
                tsb.Image = frmImg.img.Images("eliminar")
                AddHandler tsb.Click, AddressOf tsmEliminar_Click
                .Items.Add(tsb)
                tsmEliminar.Image = frmImg.img.Images("eliminar")

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep2"
                .Items.Add(tsbSep)
                tsb = New ToolStripButton
                tsb.Name = "tsbRefrescar"
                tsb.Text = "Refrescar"
                tsb.Image = frmImg.img.Images("refrescar")
                AddHandler tsb.Click, AddressOf tsmRefrescar_Click
                .Items.Add(tsb)
                tsmRefrescar.Image = frmImg.img.Images("refrescar")

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep3"
                .Items.Add(tsbSep)
                tsb = New ToolStripButton
                tsb.Name = "tsbImprimir"
                tsb.Text = "Imprimir"
                tsb.Image = frmImg.img.Images("imprimir")
                AddHandler tsb.Click, AddressOf tsmImprimir_Click
                .Items.Add(tsb)
                tsmImprimir.Image = frmImg.img.Images("imprimir")

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep4"
                .Items.Add(tsbSep)
                tsb = New ToolStripButton
                tsb.Name = "tsbCerrar"
                tsb.Text = "Cerrar"
                tsb.Image = frmImg.img.Images("cerrar")
                AddHandler tsb.Click, AddressOf tsmCerrar_Click
                .Items.Add(tsb)
                tsmCerrar.Image = frmImg.img.Images("cerrar")
            Else
                ' Removal finds items by the Name values set in the branch above. The two branches
                ' must use the same names, or buttons are left behind.
                .Items("tsbNuevo").Dispose()
                .Items("tsbSep1").Dispose()
                .Items("tsbModificar").Dispose()
                .Items("tsbEliminar").Dispose()
                .Items("tsbSep2").Dispose()
                .Items("tsbRefrescar").Dispose()
                .Items("tsbSep3").Dispose()
                .Items("tsbImprimir").Dispose()
                .Items("tsbSep4").Dispose()
                .Items("tsbCerrar").Dispose()

            End If
            tsmSalir.Image = frmImg.img.Images("salir")
        End With
    End Sub

    Private Sub frmpoliticasniif_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Undoes the ts.Visible = True set on Activated.
        ts.Visible = False
        Me.Dispose()
    End Sub

    Sub LlenarSubgrupo(ByVal RowIndex As Integer)
        ' Without a current section there is nothing to filter by, and tipo keeps its previous
        ' value.
        If dgvGrupo.CurrentRow Is Nothing Then Exit Sub
        tipo = ""
        Dim dtC As DataTable

        ' The caller must clear dgvSubgrupo first, because rows are appended here. dgvGrupo's
        ' RowEnter sets RowCount to 0, and the delete handler calls Rows.Clear.
        dtC = SqlS.f_dtDataTable("SELECT * FROM con_politicas_niif WHERE cod_seccion = '" & Replace(dgvGrupo.Item("cod_seccion", RowIndex).Value & "", "'", "''") & "'", g_strConexion)


        If dtC.Rows.Count > 0 Then
            Dim i As Integer
            For i = 0 To dtC.Rows.Count - 1

                ' Assigned on every pass with the same value. If the query returns no rows, tipo
                ' stays empty.
                tipo = dgvGrupo.Item("cod_seccion", RowIndex).Value
                dgvSubgrupo.Rows.Add()


                With dgvSubgrupo.Rows(dgvSubgrupo.RowCount - 1)
                    ' The policy code goes into the grid column named cod_politica_seccion, and
                    ' the policy name goes into nom_politica_seccion.
                    .Cells("cod_politica_seccion").Value = dtC.Rows(i).Item("cod_politica")
                    .Cells("nom_politica_seccion").Value = dtC.Rows(i).Item("politica")
                End With

            Next
        End If

        Dim oPermiso As clsPermiso
        oPermiso = SqlS.f_Permiso("Seleccionar", mdlVariable.PLAN_CONTABLE, g_strConexion, dgvGrupo)
        If Not SqlS.f_ActBarraGeneral(oPermiso, ts, tsmRegistro, dgvGrupo).PermisoSelect Then
            Me.Close()
        End If
    End Sub

    Public Sub dgvContrato_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGrupo.RowEnter
        ' Clearing first prevents rows from the previously selected section from staying under the
        ' new one.
        dgvSubgrupo.RowCount = 0
        ' Section codes are read from the bound grid at the entered row index, not from
        ' CurrentRow.
        If dgvGrupo.Rows(e.RowIndex).Cells("cod_seccion").Value IsNot Nothing And dgvGrupo.RowCount > 0 Then
            LlenarSubgrupo(e.RowIndex)
        End If

        Dim oPermiso As clsPermiso
        oPermiso = SqlS.f_Permiso("Seleccionar", mdlVariable.PLAN_CONTABLE, g_strConexion, dgvGrupo, dgvSubgrupo)
        If Not SqlS.f_ActBarraGeneral(oPermiso, ts, tsmRegistro, dgvSubgrupo).PermisoSelect Then
            Me.Dispose()
        End If
    End Sub

    Private Sub tsmCerrar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmCerrar.Click
        Me.Close()
    End Sub

    Private Sub tsmEliminar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        On Error GoTo Err_tsbEliminar_Click
        ' An empty policy grid means no row is selected, so nothing is deleted.
        If dgvSubgrupo.RowCount = 0 Then
            Exit Sub
        End If
        Dim oPermiso As clsPermiso
        oPermiso = SqlS.f_Permiso("delete", mdlVariable.PLAN_CONTABLE, g_strConexion, dgvGrupo)
        If Not SqlS.f_ActBarraGeneral(oPermiso, ts, tsmRegistro, dgvGrupo).PermisoDelete Then
            Exit Sub
        End If

        If MsgBox("Desea eliminar el registro seleccionado.", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.No Then
            Exit Sub
        End If
        ' Both deletes use the same transaction on cn, so the policy and its section rows are
        ' committed together. If either delete fails, the error handler rolls them back together.
        g_Transaccion = cn.BeginTransaction
        ' The policy is matched by both its code and the section held in tipo. Only the selection
        ' shown under the current section is removed.
        SqlS.f_intSQL("DELETE FROM con_politicas_niif WHERE cod_politica ='" & Replace(dgvSubgrupo.Item("cod_politica_seccion", dgvSubgrupo.CurrentRow.Index).Value & "", "'", "''") & "' and " & "cod_seccion='" & Replace(tipo, "'", "''") & "'", cn, g_Transaccion)


        SqlS.f_intSQL("DELETE FROM con_politicas_seccion_niif WHERE cod_politica ='" & Replace(dgvSubgrupo.Item("cod_politica_seccion", dgvSubgrupo.CurrentRow.Index).Value & "", "'", "''") & "' and " & "cod_seccion = '" & Replace(tipo, "'", "''") & "' ", cn, g_Transaccion)

        ' The grids are emptied before LlenarSubgrupo appends again. Otherwise the deleted policy
        ' would still be listed.
        dgvcuentas.Rows.Clear()
        dgvSubgrupo.Rows.Clear()
        g_Transaccion.Commit()
        ' Runs after Commit so the query through g_strConexion reads the state with the rows
        ' already deleted.
        LlenarSubgrupo(dgvGrupo.CurrentRow.Index)

        oPermiso = SqlS.f_Permiso("Seleccionar", mdlVariable.PLAN_CONTABLE, g_strConexion, dgvGrupo)
        If Not SqlS.f_ActBarraGeneral(oPermiso, ts, tsmRegistro, dgvGrupo).PermisoSelect Then
            Me.Close()
            ' Leaves before the label so a successful delete does not reach the rollback check.
            Exit Sub
        End If
Err_tsbEliminar_Click:
        ' Reached on error, and also when the form did not close above. The rollback only happens
        ' when f_blnError returns True.
        If f_blnError() = True Then
            SqlS.DeshacerTransaccion(g_Transaccion)
        End If
    End Sub

    Private Sub tsmNuevo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        Dim dtq As DataTable
        Dim oPermiso As clsPermiso
        oPermiso = SqlS.f_Permiso("Insertar", mdlVariable.PLAN_CONTABLE, g_strConexion, dgvGrupo, dgvSubgrupo)
        If SqlS.f_ActBarraGeneral(oPermiso, ts, tsmRegistro, dgvSubgrupo).PermisoInsert Then
            ' Puts the dialog in insert mode. Only the section code and name are prefilled, so the
            ' new policy is attached to the selected section.
            g_blnEditando = False
            With frmpoliticasRegistro
                dtq = SqlS.f_dtDataTable("SELECT * FROM con_seccion_niif WHERE cod_seccion ='" & Replace(dgvGrupo.Item("cod_seccion", dgvGrupo.CurrentRow.Index).Value & "", "'", "''") & "'", g_strConexion)
                .m_strCodigoGrupo = dgvGrupo.Item("cod_seccion", dgvGrupo.CurrentRow.Index).Value
                .txtGrupo.Text = dgvGrupo.Item("nom_seccion", dgvGrupo.CurrentRow.Index).Value
                .ShowDialog()
            End With

            oPermiso = SqlS.f_Permiso("Seleccionar", mdlVariable.PLAN_CONTABLE, g_strConexion, dgvGrupo, dgvSubgrupo)
            If Not SqlS.f_ActBarraGeneral(oPermiso, ts, tsmRegistro, dgvSubgrupo).PermisoSelect Then
                Me.Close()
            End If
        End If
    End Sub

    Private Sub dgvSubgrupo_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSubgrupo.RowEnter
        ' Clears dgvcuentas before Llenarcuentas appends the rows of the newly entered policy.
        dgvcuentas.RowCount = 0
        If dgvSubgrupo.Rows(e.RowIndex).Cells("cod_politica_seccion").Value IsNot Nothing And dgvSubgrupo.RowCount > 0 Then
            Llenarcuentas(e.RowIndex)
        End If

        Dim oPermiso As clsPermiso
        oPermiso = SqlS.f_Permiso("Seleccionar", mdlVariable.PLAN_CONTABLE, g_strConexion, dgvGrupo, dgvSubgrupo)
        If Not SqlS.f_ActBarraGeneral(oPermiso, ts, tsmRegistro, dgvSubgrupo).PermisoSelect Then
            Me.Dispose()
        End If
    End Sub

    Sub LlenarGrupo()
        ' Sorting by cod_seccion sets the order of sections in dgvGrupo.
        m_strSQL = "SELECT * FROM con_seccion_niif ORDER BY cod_seccion"
        On Error GoTo Err_LlenarCombo
        With dgvGrupo
            ' Binds to a DataSet table instead of adding rows by hand, so dgvGrupo is replaced as
            ' a whole on each refresh.
            .DataSource = SqlS.f_dsDataSet(m_strSQL, "con_seccion_niif", cn)
            .DataMember = "con_seccion_niif"
            .Refresh()
        End With
Err_LlenarCombo:
        If f_blnError() = True Then

        End If
    End Sub

    Private Sub tsmRefrescar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmRefrescar.Click
        Dim oPermiso As clsPermiso
        oPermiso = SqlS.f_Permiso("Seleccionar", mdlVariable.PLAN_CONTABLE, g_strConexion, dgvGrupo)
        If Not SqlS.f_ActBarraGeneral(oPermiso, ts, tsmRegistro, dgvGrupo).PermisoInsert Then
            Exit Sub
        End If
        ' Rebinding reloads every section from the database. The user's current position in
        ' dgvGrupo is not kept.
        LlenarGrupo()
        oPermiso = SqlS.f_Permiso("Seleccionar", mdlVariable.PLAN_CONTABLE, g_strConexion, dgvGrupo)
        If Not SqlS.f_ActBarraGeneral(oPermiso, ts, tsmRegistro, dgvGrupo).PermisoSelect Then
            Me.Dispose()
        End If
    End Sub

    Private Sub dgvGrupo_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGrupo.CellContentClick

    End Sub

    Private Sub dgvcuentas_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvcuentas.CellContentClick

    End Sub

    Private Sub dgvSubgrupo_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSubgrupo.CellContentClick

    End Sub
    Sub Llenarcuentas(ByVal RowIndex As Integer)
        ' Without a current policy the filter values are missing, so no query runs.
        If dgvSubgrupo.CurrentRow Is Nothing Then Exit Sub
        'Sentencia SQl para las cuentas
        Dim dtC As DataTable
        ' Filters by the policy code in dgvSubgrupo and by tipo, so each policy only shows rows
        ' for the section it was listed under.
        dtC = SqlS.f_dtDataTable("SELECT * FROM con_politicas_seccion_niif WHERE cod_politica = '" & Replace(dgvSubgrupo.Item("cod_politica_seccion", RowIndex).Value & "", "'", "''") & "'" & " and " & "cod_seccion = '" & Replace(tipo, "'", "''") & " '", g_strConexion)
        If dtC.Rows.Count > 0 Then
            Dim i As Integer
            For i = 0 To dtC.Rows.Count - 1

                dgvcuentas.Rows.Add()
                With dgvcuentas.Rows(dgvcuentas.RowCount - 1)
                    ' The names are reversed on purpose here: the grid column cod_politica
                    ' receives cod_politica_seccion, and the column politica receives
                    ' nom_politica_seccion.
                    .Cells("cod_politica").Value = dtC.Rows(i).Item("cod_politica_seccion")
                    .Cells("politica").Value = dtC.Rows(i).Item("nom_politica_seccion")
                End With
            Next
        End If
        Dim oPermiso As clsPermiso
        ' The permission is checked against dgvcuentas, so it reflects the grid that was just
        ' filled.
        oPermiso = SqlS.f_Permiso("Seleccionar", mdlVariable.PLAN_CONTABLE, g_strConexion, dgvcuentas)
        If Not SqlS.f_ActBarraGeneral(oPermiso, ts, tsmRegistro, dgvcuentas).PermisoSelect Then
            Me.Close()
        End If
    End Sub
End Class
