' Shows the unit-of-measure records from the unidad_medida table in a grid and handles new,
' modify, delete, refresh, print and close actions from both the menu and toolbar buttons. The
' toolbar buttons are created each time the form is activated and disposed each time it is
' deactivated, and they share the menu items' click handlers. Each action first checks a
' permission through SqlS.f_ActBarraGeneral. Most actions check select permission again
' afterwards, and the form closes or disposes itself if that permission is denied.
' LlenarUnidadMedida stores the query in m_strSQL, and printing reuses it, so the grid must be
' loaded before a report is built.
Imports FirebirdSql.Data.FirebirdClient
Imports CrystalDecisions.CrystalReports.Engine

Public Class frmUnidadMedida
    ''' <summary>
    ''' Holds the last toolbar button created and is reassigned for each one, so after
    ''' VisibleMenu(True) it refers to the Cerrar button; clicks are wired with AddHandler rather
    ''' than through WithEvents.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    Private tsbSep As ToolStripSeparator
    ''' <summary>
    ''' Stays False until Shown runs, so Activated skips its permission re-check until Shown has
    ''' made the first one.
    ''' </summary>
    Private m_blnMostrado As Boolean
    ''' <summary>
    ''' Set by LlenarUnidadMedida and reused by printing, so the report gets the same rows and order
    ''' as the grid.
    ''' </summary>
    Private m_strSQL As String

    Private Sub frmUnidadMedida_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ' Removing the buttons here pairs with adding them on every activation; without it each
        ' activation would add another full set of buttons.
        VisibleMenu(False)
    End Sub

    Private Sub frmUnidadMedida_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        '*Desactiva el menu del formularo MDI y activa el menú del
        '*formulario actual
        ts.Visible = True
        VisibleMenu()
        '*Controles de acceso si ya esta mostrado el formulario
        If m_blnMostrado Then
            ' Re-checks select permission when the user returns to the form and closes it if the
            ' permission is no longer granted.
            If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.UNIDAD_MEDIDA, g_strConexion, dgvUnidadMedida), ts, tsmRegistro, dgvUnidadMedida).PermisoSelect Then Me.Close()
        End If
    End Sub

    Public Sub LlenarUnidadMedida()
        m_strSQL = "SELECT * FROM unidad_medida ORDER BY nom_unidad_medida"

        ' Control reaches L0 both after an error and after a successful load, so pg.f_blnError
        ' runs on both paths.
        On Error GoTo L0

        With Me.dgvUnidadMedida
            .DataSource = SqlS.f_dsDataSet(m_strSQL, "unidad_medida", cn)
            ' DataMember selects the dataset table by the same name passed to f_dsDataSet.
            .DataMember = "unidad_medida"
            .Refresh()
        End With

L0:
        pg.f_blnError()
    End Sub


    Private Sub frmUnidadMedida_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        With dgvUnidadMedida
            ' Only designer columns are shown; other handlers read the column named
            ' Cod_Unidad_Medida by name.
            .AutoGenerateColumns = False
        End With

        LlenarUnidadMedida()

    End Sub

    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        ' If an item named in the removal branch is missing, that line fails and the remaining
        ' items are still disposed.
        On Error Resume Next

        With ts
            If Visible Then
                tsb = New ToolStripButton
                With tsb
                    .Name = "tsbNuevo"
                    .Text = "Nuevo"
                    .Image = frmImg.img.Images("nuevo")
                    ' The button reuses the menu item's handler, so both paths go through the same
                    ' permission checks.
                    AddHandler .Click, AddressOf tsmNuevo_Click
                End With
                .Items.Add(tsb)
                Me.tsmNuevo.Image = frmImg.img.Images("nuevo")

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep1"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                With tsb
                    .Name = "tsbModificar"
                    .Text = "Modificar"
                    .Image = frmImg.img.Images("modificar")
                    AddHandler .Click, AddressOf tsmModificar_Click
                End With
                .Items.Add(tsb)
                Me.tsmModificar.Image = frmImg.img.Images("modificar")

                tsb = New ToolStripButton
                With tsb
                    .Name = "tsbEliminar"
                    .Text = "Eliminar"
                    .Image = frmImg.img.Images("eliminar")
                    AddHandler .Click, AddressOf tsmEliminar_Click
                End With
                .Items.Add(tsb)
                Me.tsmEliminar.Image = frmImg.img.Images("eliminar")

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep2"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                With tsb
                    .Name = "tsbRefrescar"
                    .Text = "Refrescar"
                    .Image = frmImg.img.Images("refrescar")
                    AddHandler .Click, AddressOf tsmRefrescar_Click
                End With
                .Items.Add(tsb)
                Me.tsmRefrescar.Image = frmImg.img.Images("refrescar")

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep3"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                With tsb
                    .Name = "tsbImprimir"
                    .Text = "Imprimir"
                    .Image = frmImg.img.Images("imprimir")
                    AddHandler .Click, AddressOf tsmImprimir_Click
                End With
                .Items.Add(tsb)
                Me.tsmImprimir.Image = frmImg.img.Images("imprimir")

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep4"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                With tsb
                    .Name = "tsbCerrar"
                    .Text = "Cerrar"
                    .Image = frmImg.img.Images("cerrar")
                    AddHandler .Click, AddressOf tsmCerrar_Click
                End With
                .Items.Add(tsb)
                Me.tsmCerrar.Image = frmImg.img.Images("cerrar")
            Else
                ' The names disposed here must match those assigned in the adding branch.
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

            ' The Salir menu image is set in both branches.
            Me.tsmSalir.Image = frmImg.img.Images("salir")
        End With

    End Sub

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub frmUnidadMedida_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Closes the form before maximizing if select permission is denied.
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.UNIDAD_MEDIDA, g_strConexion, dgvUnidadMedida), ts, tsmRegistro, dgvUnidadMedida).PermisoSelect Then Me.Close()

        Me.WindowState = FormWindowState.Maximized
        'Indicamos que ya se Mostró el formulario
        m_blnMostrado = True
    End Sub

    Private Sub tsmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Insertar", mdlVariable.UNIDAD_MEDIDA, g_strConexion, dgvUnidadMedida), ts, tsmRegistro, dgvUnidadMedida).PermisoInsert Then Exit Sub

        ' The modify handler sets this True, so the registration dialog is opened in one of two
        ' modes.
        g_blnEditando = False
        frmUnidadMedidaRegistro.ShowDialog()

        ' Select permission is checked again after the dialog, and the form is disposed if it is
        ' denied.
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.UNIDAD_MEDIDA, g_strConexion, dgvUnidadMedida), ts, tsmRegistro, dgvUnidadMedida).PermisoSelect Then Me.Dispose()
    End Sub

    Private Sub tsmModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        g_blnEditando = True

        On Error GoTo L0

        Dim dtUnidadMedida As DataTable
        Dim frm As frmUnidadMedidaRegistro

        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("actualizar", mdlVariable.UNIDAD_MEDIDA, g_strConexion, dgvUnidadMedida), ts, tsmRegistro, dgvUnidadMedida).PermisoUpdate Then Exit Sub
        ' A row whose code is "0" cannot be edited.
        If dgvUnidadMedida("Cod_Unidad_Medida", dgvUnidadMedida.CurrentRow.Index).Value = "0" Then Exit Sub

        ' Single quotes in the code are doubled before it is embedded in the literal, so O'K
        ' becomes O''K.
        dtUnidadMedida = SqlS.f_dtDataTable("SELECT * FROM unidad_medida " & _
                                "WHERE cod_unidad_medida ='" & Replace(Convert.ToString(dgvUnidadMedida("Cod_Unidad_Medida", dgvUnidadMedida.CurrentRow.Index).Value), "'", "''") & "'", g_strConexion)

        frm = frmUnidadMedidaRegistro

        With frm
            ' Fields are filled only if the record is found; otherwise the dialog opens with
            ' whatever the fields already hold.
            If dtUnidadMedida.Rows.Count > 0 Then
                pg.Des(frm.txtCodigo, False)
                .txtCodigo.Text = dtUnidadMedida.Rows(0).Item("cod_unidad_medida")
                .txtdian.Text = dtUnidadMedida.Rows(0).Item("cod_dian")
                .txtUnidadMedida.Text = dtUnidadMedida.Rows(0).Item("nom_unidad_medida")
            End If

            ' The table is closed before the dialog opens, because its values have already been
            ' copied into the text boxes.
            pg.dtCerrar(dtUnidadMedida)
            .ShowDialog()
        End With

        frm = Nothing

        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.UNIDAD_MEDIDA, g_strConexion, dgvUnidadMedida), ts, tsmRegistro, dgvUnidadMedida).PermisoSelect Then Me.Dispose()

' A successful run also falls through to this label.
L0:
        pg.f_blnError()
    End Sub

    Private Sub tsmEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        On Error GoTo L0

        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("delete", mdlVariable.UNIDAD_MEDIDA, g_strConexion, dgvUnidadMedida), ts, tsmRegistro, dgvUnidadMedida).PermisoDelete Then Exit Sub

        ' Like modify, a row whose code is "0" cannot be deleted.
        If dgvUnidadMedida("Cod_Unidad_Medida", dgvUnidadMedida.CurrentRow.Index).Value = "0" Then Exit Sub
        ' DefaultButton2 makes No the default answer, so pressing Enter cancels the delete.
        If MsgBox("Desea eliminar el registro seleccionado.", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question, Me.Text) = _
            MsgBoxResult.No Then Exit Sub

        ' The delete runs inside a transaction on cn; if an error occurs after this point, control
        ' jumps to L0.
        g_Transaccion = cn.BeginTransaction

        SqlS.f_intSQL("DELETE FROM unidad_medida WHERE cod_unidad_medida = '" & Replace(Convert.ToString(dgvUnidadMedida("Cod_Unidad_Medida", dgvUnidadMedida.CurrentRow.Index).Value), "'", "''") & "'", cn, g_Transaccion)

        g_Transaccion.Commit()

        ' The row is removed from the grid directly instead of reloading the whole table.
        dgvUnidadMedida.Rows.RemoveAt(dgvUnidadMedida.CurrentRow.Index)

        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.UNIDAD_MEDIDA, g_strConexion, dgvUnidadMedida), ts, tsmRegistro, dgvUnidadMedida).PermisoSelect Then Me.Close() : Exit Sub

L0:
        ' The rollback is attempted only when pg.f_blnError reports an error; the normal path also
        ' reaches here after the commit.
        If pg.f_blnError() Then
            SqlS.DeshacerTransaccion(g_Transaccion)
        End If
    End Sub

    Private Sub tsmImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmImprimir.Click
        Dim frm As frmReporteNet

        ' This check runs before On Error is set, so errors raised here are not handled at L0.
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.UNIDAD_MEDIDA, g_strConexion, dgvUnidadMedida), ts, tsmRegistro, dgvUnidadMedida).PermisoSelect Then Me.Close() : Exit Sub

        On Error GoTo L0
        ' The main window is disabled while the report is built and shown; L0 re-enables it on
        ' both the success and error paths.
        mdisysalmacen.Enabled = False

        frm = frmReporteNet

        ' The report file is loaded from a Reportes folder under the application directory.
        frm.g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\unidad_medida.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)

        ' Each value is wrapped in single quotes so the formula field receives it as a string
        ' literal.
        frm.g_Reporte.DataDefinition.FormulaFields("entidad").Text = "'" & g_strNombreEntidad & "'"
        frm.g_Reporte.DataDefinition.FormulaFields("informacion").Text = "'" & g_strInformacion & "'"
        frm.g_Reporte.DataDefinition.FormulaFields("departamento").Text = "'" & g_strNombreDepartamento & "'"

        ' Uses m_strSQL, which Load sets through LlenarUnidadMedida.
        frm.g_Reporte.SetDataSource(SqlS.f_dtDataTable(m_strSQL, g_strConexion))
        frm.Text = "presentaciones"

        frm.ShowDialog()

        frm = Nothing

L0:
        mdisysalmacen.Enabled = True
        pg.f_blnError()
    End Sub

    Private Sub tsmCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmCerrar.Click
        Me.Close()
    End Sub

    Private Sub frmUnidadMedida_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Hides the toolbar when the form closes, then releases the form.
        ts.Visible = False
        Me.Dispose()
    End Sub

    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        ' Closes the main MDI window, not just this form.
        mdisysalmacen.Close()
    End Sub

    Private Sub tsmRefrescar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmRefrescar.Click
        ' Select permission is checked before the reload and again after it; if the second check
        ' fails, the form is disposed.
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.UNIDAD_MEDIDA, g_strConexion, Me.dgvUnidadMedida), ts, tsmRegistro, Me.dgvUnidadMedida).PermisoSelect Then Exit Sub

        LlenarUnidadMedida()

        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.UNIDAD_MEDIDA, g_strConexion, Me.dgvUnidadMedida), ts, tsmRegistro, Me.dgvUnidadMedida).PermisoSelect Then Me.Dispose()
    End Sub
End Class
