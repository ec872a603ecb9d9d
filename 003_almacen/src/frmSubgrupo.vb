''' <summary>
''' Shows the groups from alm_grupo in dgvGrupo and, for the group row being entered, its subgroups
''' from alm_subgrupo in dgvSubgrupo. Entering a group row clears the subgroup grid and refills it
''' filtered by cod_grupo. New and Modify fill the modal frmSubgrupoRegistro with the current group,
''' and with the subgroup's values when editing. Delete runs inside a transaction on cn, and Print
''' opens a report over every subgroup. Almost every action checks permissions again through
''' f_Permiso and f_ActBarraGeneral afterwards, closing or disposing the form when select permission
''' is gone. Toolbar buttons on the shared ts strip are added on Activated and disposed on
''' Deactivate.
''' </summary>
Public Class frmSubgrupo

    'Instancias de clase 
    Private m_strSQL As String
    ''' <summary>
    ''' Set to True only at the end of Shown, so Activated skips its permission check on any
    ''' activation that happens before the form has been shown once.
    ''' </summary>
    Private m_blnMostrado As Boolean
    ''' <summary>
    ''' Index of the last dgvSubgrupo row entered, kept by dgvSubgrupo_RowEnter; Eliminar removes
    ''' the grid row at this index after the database delete commits.
    ''' </summary>
    Private m_intRow As Integer
    ''' <summary>
    ''' VisibleMenu reuses this field for every button it creates, so afterwards it refers only to
    ''' the last one (Cerrar); the others are found through ts.Items by name.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    Private tsbSep As ToolStripSeparator

    ''' <summary>
    ''' Marks the session as editing through g_blnEditando, reloads the selected subgroup from the
    ''' database by its code and fills the registration dialog; txtCodigo is passed to Des with
    ''' False, while the name field stays plain.
    ''' </summary>
    Private Sub tsmModificar_Click(sender As Object, e As EventArgs) Handles tsmModificar.Click
        Dim dt As DataTable
        Dim Permiso As clsPermiso
        ''------------Permiso acceso--------------
        Permiso = f_Permiso("Actualizar", mdlVariable.SUBGRUPO,
                            g_strConexion, dgvGrupo, dgvSubgrupo)
        Permiso = f_ActBarraGeneral(Permiso, ts, tsmRegistro, dgvSubgrupo)
        If Permiso.PermisoUpdate = False Then
            Exit Sub
        End If
        g_blnEditando = True
        With frmSubgrupoRegistro
            ' Single quotes in the code are doubled before being placed in the literal, so a code
            ' O'1 is sent as 'O''1'; Rows(0) requires that the code still exists in alm_subgrupo.
            dt = f_dtDataTable("SELECT * FROM alm_subgrupo WHERE cod_subgrupo ='" & Replace(Convert.ToString(dgvSubgrupo("cod_subgrupo", dgvSubgrupo.CurrentRow.Index).Value), "'", "''") & "'", g_strConexion)
            .m_strCodigoGrupo = dgvGrupo("cod_grupo", dgvGrupo.CurrentRow.Index).Value
            .txtGrupo.Text = dgvGrupo("nom_grupo", dgvGrupo.CurrentRow.Index).Value
            .txtCodigo.Text = dt.Rows(0)("cod_subgrupo")
            Des(.txtCodigo, False)
            .txtSubgrupo.Text = dt.Rows(0)("nom_subgrupo")
            ' ShowDialog blocks until the registration form closes, so the select-permission check
            ' below runs only after the user finishes there.
            .ShowDialog()
        End With
        ''----------Permiso acceso --------------- 
        Permiso = f_Permiso("Seleccionar", mdlVariable.SUBGRUPO,
                            g_strConexion, dgvGrupo, dgvSubgrupo)
        Permiso = f_ActBarraGeneral(Permiso, ts, tsmRegistro, dgvSubgrupo)
        If Permiso.PermisoSelect = False Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Checks select permission, then loads subgrupo.rpt from the Reportes folder under the
    ''' application directory, sets three header formulas and binds the report to every row of
    ''' alm_subgrupo.
    ''' </summary>
    Private Sub tsmImprimir_Click(sender As Object, e As EventArgs) Handles tsmImprimir.Click
        Dim Permiso As clsPermiso
        ''------------Permiso acceso--------------
        Permiso = f_Permiso("Seleccionar", mdlVariable.SUBGRUPO,
                            g_strConexion, dgvGrupo, dgvSubgrupo)
        Permiso = f_ActBarraGeneral(Permiso, ts, tsmRegistro, dgvSubgrupo)
        If Permiso.PermisoSelect = False Then
            Me.Close()
            Exit Sub
        End If
        On Error GoTo Err
        With frmReporteNet
            Cursor.Current = Cursors.WaitCursor
            .Text = "Subgrupos"
            With .g_Reporte
                .Load(My.Application.Info.DirectoryPath & "\Reportes\subgrupo.rpt")
                ' Each formula value is wrapped in single quotes so the report reads it as a
                ' string literal; a department named Compras becomes 'COMPRAS'.
                .DataDefinition.FormulaFields("Departamento").Text = "'" & UCase(g_strNombreDepartamento) & "'"
                .DataDefinition.FormulaFields("Entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
                .DataDefinition.FormulaFields("Informacion").Text = "'" & UCase(g_strInformacion) & "'"
                .SetDataSource(f_dtDataTable(
                "SELECT  * FROM alm_subgrupo ", g_strConexion))
            End With
            Cursor.Current = Cursors.Arrow
            .ShowDialog()
        End With
' Reached both after the report window closes and when an error jumps here, so mdisysalmacen is
' re-enabled and f_blnError is called on either path.
Err:    mdisysalmacen.Enabled = True
        Dim strErrores As String = ""
        f_blnError(strErrores)
    End Sub

    Private Sub frmSubgrupo_Deactivate(sender As Object, e As EventArgs) Handles MyBase.Deactivate
        Call VisibleMenu(False)
    End Sub

    ''' <summary>
    ''' With AutoGenerateColumns off, the bound group grid shows only the columns already defined on
    ''' it, not one per field of alm_grupo.
    ''' </summary>
    Private Sub frmSubgrupo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With dgvGrupo
            .AutoGenerateColumns = False
        End With

        Call LlenarGrupo()
    End Sub

    ''' <summary>
    ''' Shows the toolbar buttons again each time the form gains focus. The permission check waits
    ''' for m_blnMostrado because Shown does the first one.
    ''' </summary>
    Private Sub frmSubgrupo_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        Call VisibleMenu()
        ts.Visible = True
        Dim Permiso As clsPermiso
        ''------------Permiso acceso--------------
        If m_blnMostrado Then
            Permiso = f_Permiso("Seleccionar", mdlVariable.SUBGRUPO,
          g_strConexion, dgvGrupo, dgvSubgrupo)
            Permiso = f_ActBarraGeneral(Permiso, ts, tsmRegistro, dgvSubgrupo)
            If Permiso.PermisoSelect = False Then
                Me.Close()
            End If
        End If
    End Sub

    Private Sub frmSubgrupo_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Dim Permiso As clsPermiso
        ''------------Permiso acceso--------------
        Permiso = f_Permiso("Seleccionar", mdlVariable.SUBGRUPO,
                            g_strConexion, dgvGrupo, dgvSubgrupo)
        Permiso = f_ActBarraGeneral(Permiso, ts, tsmRegistro, dgvSubgrupo)
        If Permiso.PermisoSelect = False Then
            Me.Dispose()
        End If
        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True
    End Sub

    ''' <summary>
    ''' Builds the five toolbar buttons and four separators on ts when Visible is True, or disposes
    ''' them by name when False. Each button shares the handler of the matching menu item, so
    ''' toolbar and menu run the same code. Images come from frmImg.img by key.
    ''' </summary>
    Private Sub VisibleMenu(Optional Visible As Boolean = True)
        ' Any failure, such as a missing image key or a name not found when removing, skips to the
        ' next statement instead of stopping the toggle.
        On Error Resume Next
        With ts
            If Visible Then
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
                ' Names here must match those set above, because buttons are located only by the
                ' Name given at creation.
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
            ' Runs on both the show and the hide path.
            tsmSalir.Image = frmImg.img.Images("salir")
        End With
    End Sub

    ''' <summary>
    ''' Hides the shared toolbar strip made visible in Activated, so it does not stay on screen
    ''' after this form is gone.
    ''' </summary>
    Private Sub frmSubgrupo_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        mdlVariable.ts.Visible = False
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Appends one dgvSubgrupo row per subgroup of the group at RowIndex without clearing first;
    ''' the caller is expected to empty the grid beforehand. Returns early when dgvGrupo has no
    ''' current row. Its permission check passes only dgvGrupo.
    ''' </summary>
    Public Sub LlenarSubgrupo(ByVal RowIndex As Integer)
        Dim dt As DataTable
        If dgvGrupo.CurrentRow Is Nothing Then
            Exit Sub
        End If
        ' The group code is quote-escaped the same way as the other queries, by doubling single
        ' quotes.
        dt = f_dtDataTable("SELECT * FROM alm_subgrupo WHERE cod_grupo = '" & Replace(Convert.ToString(dgvGrupo("cod_grupo", RowIndex).Value), "'", "''") & "'", g_strConexion)
        Dim i As Integer
        If dt.Rows.Count > 0 Then
            For i = 0 To dt.Rows.Count - 1
                dgvSubgrupo.Rows.Add()
                With dgvSubgrupo.Rows(dgvSubgrupo.RowCount - 1)
                    .Cells("cod_subgrupo").Value = dt.Rows(i)("cod_subgrupo")
                    .Cells("nom_subgrupo").Value = dt.Rows(i)("nom_subgrupo")
                End With
            Next
        End If

        ''----------Permiso acceso --------------
        Dim Permiso As clsPermiso = f_Permiso("Seleccionar", mdlVariable.SUBGRUPO,
                            g_strConexion, dgvGrupo)
        Permiso = f_ActBarraGeneral(Permiso, ts, tsmRegistro, dgvGrupo)
        If Permiso.PermisoSelect = False Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Fires when a dgvGrupo row is entered: the subgroup grid is emptied, then refilled only if
    ''' the entered row has a group code, so a row without a code leaves it empty.
    ''' </summary>
    Public Sub dgvContrato_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGrupo.RowEnter
        dgvSubgrupo.RowCount = 0
        If dgvGrupo.Rows(e.RowIndex).Cells("cod_grupo").Value IsNot Nothing _
            And dgvGrupo.RowCount > 0 Then
            Call LlenarSubgrupo(e.RowIndex)
        End If
        ''----------Permiso acceso --------------
        Dim Permiso As clsPermiso = f_Permiso("Seleccionar", mdlVariable.SUBGRUPO,
                             g_strConexion, dgvGrupo, dgvSubgrupo)
        Permiso = f_ActBarraGeneral(Permiso, ts, tsmRegistro, dgvSubgrupo)
        If Permiso.PermisoSelect = False Then
            Me.Dispose()
        End If
    End Sub

    Private Sub tsmCerrar_Click(sender As Object, e As EventArgs) Handles tsmCerrar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Does nothing on an empty subgroup grid; otherwise it needs delete permission and a
    ''' confirmation before deleting the current subgroup inside a transaction, then drops the row
    ''' from the grid.
    ''' </summary>
    Private Sub tsmEliminar_Click(sender As Object, e As EventArgs) Handles tsmEliminar.Click
        On Error GoTo Err
        If dgvSubgrupo.RowCount = 0 Then
            Exit Sub
        End If
        ''----------Permiso acceso --------------
        Dim Permiso As clsPermiso = f_Permiso("delete", mdlVariable.SUBGRUPO,
                            g_strConexion, dgvGrupo)
        Permiso = f_ActBarraGeneral(Permiso, ts, tsmRegistro, dgvGrupo)
        If Permiso.PermisoDelete = False Then
            Exit Sub
        End If
        ' vbDefaultButton2 makes No the default answer, so pressing Enter does not delete.
        If MsgBox("Desea eliminar el registro seleccionado.", vbQuestion + vbYesNo + vbDefaultButton2, Me.Text) = vbNo Then Exit Sub
        ' The transaction is held in the shared g_Transaccion so the error block below can pass it
        ' to DeshacerTransaccion.
        g_Transaccion = cn.BeginTransaction
        f_intSQL("DELETE FROM alm_subgrupo WHERE cod_subgrupo ='" & Replace(Convert.ToString(dgvSubgrupo("cod_subgrupo", dgvSubgrupo.CurrentRow.Index).Value), "'", "''") & "'", cn, g_Transaccion)
        g_Transaccion.Commit()
        dgvSubgrupo.Rows.RemoveAt(m_intRow)
        ''----------Permiso acceso --------------
        Permiso = f_Permiso("Seleccionar", mdlVariable.SUBGRUPO,
                            g_strConexion, dgvGrupo)
        Permiso = f_ActBarraGeneral(Permiso, ts, tsmRegistro, dgvGrupo)
        If Permiso.PermisoSelect = False Then
            Me.Close()
            Exit Sub
        End If
' Reached on error and also after a successful delete when select permission remains; the
' transaction is undone only when f_blnError returns True.
Err:    Dim strErrores As String = ""
        If f_blnError(strErrores) Then
            Call DeshacerTransaccion(g_Transaccion)
        End If
    End Sub

    ''' <summary>
    ''' Needs insert permission, marks the session as not editing through g_blnEditando and passes
    ''' the current group's code and name to the registration dialog, which then opens modally.
    ''' </summary>
    Private Sub tsmNuevo_Click(sender As Object, e As EventArgs) Handles tsmNuevo.Click
        Dim dt As DataTable

        ''------------Permiso acceso--------------
        Dim Permiso As clsPermiso = f_Permiso("Insertar", mdlVariable.SUBGRUPO,
                            g_strConexion, dgvGrupo, dgvSubgrupo)
        Permiso = f_ActBarraGeneral(Permiso, ts, tsmRegistro, dgvSubgrupo)
        If Permiso.PermisoInsert = False Then
            Exit Sub
        End If
        g_blnEditando = False
        With frmSubgrupoRegistro
            dt = f_dtDataTable("SELECT * FROM alm_grupo WHERE cod_grupo ='" & Replace(Convert.ToString(dgvGrupo("cod_grupo", dgvGrupo.CurrentRow.Index).Value), "'", "''") & "'", g_strConexion)
            .m_strCodigoGrupo = dgvGrupo("cod_grupo", dgvGrupo.CurrentRow.Index).Value
            .txtGrupo.Text = dgvGrupo("nom_grupo", dgvGrupo.CurrentRow.Index).Value
            .ShowDialog()
        End With
        ''----------Permiso acceso --------------
        Permiso = f_Permiso("Seleccionar", mdlVariable.SUBGRUPO,
                            g_strConexion, dgvGrupo, dgvSubgrupo)
        Permiso = f_ActBarraGeneral(Permiso, ts, tsmRegistro, dgvSubgrupo)
        If Permiso.PermisoSelect = False Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Keeps the entered subgroup row index for Eliminar.
    ''' </summary>
    Private Sub dgvSubgrupo_RowEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSubgrupo.RowEnter
        m_intRow = e.RowIndex
    End Sub

    ''' <summary>
    ''' Binds dgvGrupo to the alm_grupo table of a DataSet filled through cn, ordered by cod_grupo;
    ''' entering group rows then drives the subgroup grid through dgvContrato_RowEnter.
    ''' </summary>
    Public Sub LlenarGrupo()
        m_strSQL = "SELECT * FROM alm_grupo ORDER BY cod_grupo"

        On Error GoTo Err

        With dgvGrupo
            .DataSource = f_dsDataSet(m_strSQL, "alm_grupo", cn, Nothing)
            .DataMember = "alm_grupo"
            .Refresh()
        End With
' The label is reached after a normal load too, so f_blnError is called on both paths.
Err:
        Dim strErrores As String = ""
        f_blnError(strErrores)
    End Sub
    ''' <summary>
    ''' Reloads the group list through LlenarGrupo once the permission check passes, then checks
    ''' select permission again and disposes the form if it is gone.
    ''' </summary>
    Private Sub tsmRefrescar_Click(sender As Object, e As EventArgs) Handles tsmRefrescar.Click
        Dim Permiso As clsPermiso = f_Permiso("Seleccionar", mdlVariable.SUBGRUPO,
                            g_strConexion, dgvGrupo)
        Permiso = f_ActBarraGeneral(Permiso, ts, tsmRegistro, dgvGrupo)
        If Permiso.PermisoInsert = False Then
            Exit Sub
        End If
        Call LlenarGrupo()
        ''----------Permiso acceso --------------
        Permiso = f_Permiso("Seleccionar", mdlVariable.SUBGRUPO,
                            g_strConexion, dgvGrupo)
        Permiso = f_ActBarraGeneral(Permiso, ts, tsmRegistro, dgvGrupo)
        If Permiso.PermisoSelect = False Then
            Me.Dispose()
        End If
    End Sub

    Private Sub dgvGrupo_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvGrupo.CellContentClick

    End Sub
End Class
