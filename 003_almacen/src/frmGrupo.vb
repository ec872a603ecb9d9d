''' <summary>
''' Maintains the rows of the alm_grupo table. It loads them into dgvGrupo, and from menu items or
''' toolbar buttons it opens frmGrupoRegistro to add or edit a row, deletes the selected row inside
''' a transaction, reloads the grid or prints a Crystal report. Activation adds buttons to the strip
''' ts, and deactivation disposes them by name, so each visit rebuilds the same items. Before most
''' actions it asks f_ActBarraGeneral, fed by f_Permiso, for the matching permission flag, and it
''' stops, closes or disposes the form when that flag is False. m_blnMostrado holds back the
''' Activated check until Shown has run, and m_strSQL keeps the grid query that printing reruns.
''' </summary>
Public Class frmGrupo
    Dim m_blnMostrado As Boolean
    Dim m_strSQL As String
    ''' <summary>
    ''' Reused for every new toolbar button; clicks are wired with AddHandler, so the WithEvents
    ''' declaration never handles them itself.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    Dim tsbSep As ToolStripSeparator

    ''' <summary>
    ''' Removes this form's buttons from ts whenever the form loses focus; Activated puts them back.
    ''' </summary>
    Private Sub frmGrupo_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        VisibleMenu(False)
    End Sub

    Private Sub frmGrupo_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ts.Visible = True
        VisibleMenu(True)

        ' Activated fires before Shown on first display, so the permission check here runs only
        ' from the second activation on.
        If (m_blnMostrado) Then
            If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.GRUPO, g_strConexion, dgvGrupo), ts, Me.tsmRegistro, dgvGrupo).PermisoSelect Then Me.Close()
        End If

    End Sub

    Public Sub LlenarGrupo()

        m_strSQL = "SELECT * FROM alm_grupo ORDER BY cod_grupo"

        ' L0 is reached after a successful load as well as after an error, so f_blnError runs on
        ' both paths.
        On Error GoTo L0
        With dgvGrupo
            .DataSource = SqlS.f_dsDataSet(m_strSQL, "alm_grupo", cn)
            .DataMember = "alm_grupo"
            .Refresh()
            ' The column is picked by position, so index 2 means the third designer column;
            ' reordering the columns changes which one gets hidden.
            If (g_strNormaniif = "N") Then
                .Columns(2).Visible = False
            End If

        End With
L0:
        f_blnError()

    End Sub

    Private Sub frmGrupo_Load(sender As Object, e As EventArgs) Handles Me.Load
        With dgvGrupo
            ' Only the designer's columns are shown; code elsewhere in this form reads the grid
            ' cell named cod_grupo.
            .AutoGenerateColumns = False
        End With

        LlenarGrupo()
    End Sub

    ''' <summary>
    ''' True adds five buttons and four separators, each button reusing the matching menu item's
    ''' click handler; False disposes them by the same names. Resume Next lets a missing item be
    ''' skipped when the method is called out of order.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        On Error Resume Next
        With ts
            If Visible Then
                tsb = New ToolStripButton
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = frmImg.img.Images.Item("nuevo")
                AddHandler tsb.Click, AddressOf Me.tsmNuevo_Click
                .Items.Add(tsb)
                tsmNuevo.Image = frmImg.img.Images.Item("nuevo")

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep1"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbModificar"
                tsb.Text = "Modificar"
                tsb.Image = frmImg.img.Images.Item("modificar")
                AddHandler tsb.Click, AddressOf Me.tsmModificar_Click
                .Items.Add(tsb)
                tsmModificar.Image = frmImg.img.Images.Item("modificar")

                tsb = New ToolStripButton
                tsb.Name = "tsbEliminar"
                tsb.Text = "Eliminar"
                tsb.Image = frmImg.img.Images.Item("eliminar")
                AddHandler tsb.Click, AddressOf Me.tsmEliminar_Click
                .Items.Add(tsb)
                tsmEliminar.Image = frmImg.img.Images.Item("eliminar")

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep2"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbRefrescar"
                tsb.Text = "Refrescar"
                tsb.Image = frmImg.img.Images.Item("refrescar")
                AddHandler tsb.Click, AddressOf Me.tsmRefrescar_Click
                .Items.Add(tsb)
                tsmRefrescar.Image = frmImg.img.Images.Item("refrescar")

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep3"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbImprimir"
                tsb.Text = "Imprimir"
                tsb.Image = frmImg.img.Images.Item("imprimir")
                AddHandler tsb.Click, AddressOf Me.tsmImprimir_Click
                .Items.Add(tsb)
                tsmImprimir.Image = frmImg.img.Images.Item("imprimir")

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep4"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbCerrar"
                tsb.Text = "Cerrar"
                tsb.Image = frmImg.img.Images.Item("cerrar")
                AddHandler tsb.Click, AddressOf Me.tsmCerrar_Click
                .Items.Add(tsb)
                tsmCerrar.Image = frmImg.img.Images.Item("cerrar")
            Else
                ' These names must match the ones given when the buttons were created above.
                .Items.Item("tsbNuevo").Dispose()
                .Items.Item("tsbSep1").Dispose()
                .Items.Item("tsbModificar").Dispose()
                .Items.Item("tsbEliminar").Dispose()
                .Items.Item("tsbSep2").Dispose()
                .Items.Item("tsbRefrescar").Dispose()
                .Items.Item("tsbSep3").Dispose()
                .Items.Item("tsbImprimir").Dispose()
                .Items.Item("tsbSep4").Dispose()
                .Items.Item("tsbCerrar").Dispose()
            End If

            tsmSalir.Image = frmImg.img.Images.Item("salir")
        End With
    End Sub

    Sub frmGrupo_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        ' Runs once when the form first appears; the window is maximized and m_blnMostrado is set
        ' after the check, even when Close has been called.
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.GRUPO, g_strConexion, dgvGrupo), ts, Me.tsmRegistro, dgvGrupo).PermisoSelect Then Me.Close()
        With Me
            .WindowState = FormWindowState.Maximized
            m_blnMostrado = True
        End With
    End Sub

    Private Sub tsmNuevo_Click(sender As Object, e As EventArgs) Handles tsmNuevo.Click

        If (Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Insertar", mdlVariable.GRUPO, g_strConexion, dgvGrupo), ts, Me.tsmRegistro, dgvGrupo).PermisoInsert) Then Return

        ' g_blnEditando is False for a new row and True in tsmModificar_Click; the dialog call is
        ' otherwise the same.
        g_blnEditando = False
        frmGrupoRegistro.ShowDialog()

        ' After the dialog, the select permission is checked again, and the form is disposed if it
        ' no longer holds.
        If (Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.GRUPO, g_strConexion, dgvGrupo), ts, Me.tsmRegistro, dgvGrupo).PermisoSelect) Then _
                Me.Dispose()

    End Sub

    Private Sub tsmModificar_Click(sender As Object, e As EventArgs) Handles tsmModificar.Click

        g_blnEditando = True
        On Error GoTo L0

        If (Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("actualizar", mdlVariable.GRUPO, g_strConexion, dgvGrupo), ts, Me.tsmRegistro, dgvGrupo).PermisoUpdate) Then Exit Sub

        ' Single quotes in the code are doubled for the SQL literal, so A'B becomes 'A''B'. With
        ' no current row, the access raises an error and jumps to L0.
        Dim dtGrupoPadre As DataTable = SqlS.f_dtDataTable("SELECT * FROM alm_grupo WHERE cod_grupo ='" & Replace(Convert.ToString(dgvGrupo("cod_grupo", dgvGrupo.CurrentRow.Index).Value), "'", "''") & "'", g_strConexion)
        With frmGrupoRegistro
            ' With no matching row, the dialog opens with whatever its text boxes already hold.
            If dtGrupoPadre.Rows.Count > 0 Then
                .txtGrupo.Text = dtGrupoPadre.Rows(0).Item("nom_grupo")
                .txtCodigo.Text = dtGrupoPadre.Rows(0).Item("cod_grupo")
                .txtdeterioro.Text = dtGrupoPadre.Rows(0).Item("por_deterioro")
                Act(.txtCodigo, True)

            End If
            ' The values are already copied into the dialog, so the table can be closed before
            ' ShowDialog.
            dtCerrar(dtGrupoPadre)
            .ShowDialog()
        End With

        If (Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.GRUPO, g_strConexion, dgvGrupo), ts, Me.tsmRegistro, dgvGrupo).PermisoSelect) Then _
           Me.Dispose()

L0:
        f_blnError()
    End Sub

    Private Sub tsmEliminar_Click(sender As Object, e As EventArgs) Handles tsmEliminar.Click

        On Error GoTo L0

        If (Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("delete", mdlVariable.GRUPO, g_strConexion, dgvGrupo), ts, Me.tsmRegistro, dgvGrupo).PermisoDelete) Then Exit Sub

        ' A row whose code is "0" is never deleted, and no message is shown.
        If dgvGrupo("cod_grupo", dgvGrupo.CurrentRow.Index).Value = "0" Then Exit Sub

        If MsgBox("Desea eliminar el registro seleccionado.", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.No Then Exit Sub

        ' If anything fails between here and the commit, L0 calls DeshacerTransaccion when
        ' f_blnError returns True.
        g_Transaccion = cn.BeginTransaction

        SqlS.f_intSQL("DELETE FROM alm_grupo WHERE cod_grupo = '" & Replace(Convert.ToString(dgvGrupo("cod_grupo", dgvGrupo.CurrentRow.Index).Value), "'", "''") & "'", cn, g_Transaccion)

        g_Transaccion.Commit()

        ' The row is removed locally, then the grid is rebound from the database so it matches the
        ' committed state.
        dgvGrupo.Rows.RemoveAt(dgvGrupo.CurrentRow.Index)
        LlenarGrupo()

        If (Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.GRUPO, g_strConexion, dgvGrupo), ts, Me.tsmRegistro, dgvGrupo).PermisoSelect) Then

            Me.Close()
            Exit Sub
        End If

L0:
        If f_blnError() Then SqlS.DeshacerTransaccion(g_Transaccion)
    End Sub

    Private Sub tsmImprimir_Click(sender As Object, e As EventArgs) Handles tsmImprimir.Click
        If (Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.GRUPO, g_strConexion, dgvGrupo), ts, Me.tsmRegistro, dgvGrupo).PermisoSelect) Then
            Me.Close()
        Else

            On Error GoTo L0
            ' The main window is disabled while the report dialog is open; L0 re-enables it on
            ' both success and error.
            mdisysalmacen.Enabled = False

            With frmReporteNet
                .g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\grupo.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)

                ' Each value is wrapped in single quotes so that the formula field receives a
                ' string literal.
                .g_Reporte.DataDefinition.FormulaFields("entidad").Text = "'" & g_strNombreEntidad & "'"
                .g_Reporte.DataDefinition.FormulaFields("informacion").Text = "'" & g_strInformacion & "'"
                .g_Reporte.DataDefinition.FormulaFields("departamento").Text = "'" & g_strNombreDepartamento & "'"

                ' Reruns the query last set by LlenarGrupo, so the report lists the same rows in
                ' cod_grupo order.
                .g_Reporte.SetDataSource(SqlS.f_dtDataTable(Me.m_strSQL, g_strConexion))

                .Text = "Grupos"
                .ShowDialog()
            End With
L0:
            mdisysalmacen.Enabled = True
            f_blnError()
        End If

    End Sub

    Private Sub tsmCerrar_Click(sender As Object, e As EventArgs) Handles tsmCerrar.Click
        Me.Close()
    End Sub

    Private Sub frmGrupo_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Hides the shared strip once no grupo screen is open, then releases the form.
        ts.Visible = False
        Me.Dispose()

    End Sub

    Private Sub tsmSalir_Click(sender As Object, e As EventArgs) Handles tsmSalir.Click
        ' Closes the main window, not just this form.
        mdisysalmacen.Close()
    End Sub

    Private Sub tsmRefrescar_Click(sender As Object, e As EventArgs) Handles tsmRefrescar.Click

        If (Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.GRUPO, g_strConexion, dgvGrupo), ts, Me.tsmRegistro, dgvGrupo).PermisoSelect) Then Return

        LlenarGrupo()

        ' The permission is checked again after reloading, and the form is disposed if select
        ' access is gone.
        If (Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.GRUPO, g_strConexion, dgvGrupo), ts, Me.tsmRegistro, dgvGrupo).PermisoSelect) Then _
              Me.Dispose()
    End Sub

    Private Sub dgvGrupo_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvGrupo.CellContentClick

    End Sub
End Class
