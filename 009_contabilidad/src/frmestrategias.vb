''' <summary>
''' Lists the rows of the estrategias table in a grid and lets the user add, edit, delete, refresh
''' and print them. Each action first calls SqlS.f_Permiso with the numeric code 1106, passes the
''' result through SqlS.f_ActBarraGeneral, and checks the flag returned for that action. Edit and
''' delete find the record's code through the grid row index that RowEnter stores. Editing and
''' inserting happen in the modal frmestrategiasRegistro, with the shared g_blnEditando flag set
''' before it opens. Toolbar buttons are built on each activation and disposed by name on
''' deactivation, and they call the same handlers as the menu items.
''' </summary>
Public Class frmestrategias
    ''' <summary>
    ''' Set only after Shown has run its first permission check, so Activated does not repeat the
    ''' check before the form has first appeared.
    ''' </summary>
    Private m_blnMostrado As Boolean
    ''' <summary>
    ''' Grid row last entered; edit and delete read the record code from this row index.
    ''' </summary>
    Dim m_intRow As Integer
    Private m_strSQL As String
    ''' <summary>
    ''' Reassigned for each toolbar button built in VisibleMenu, so afterwards it holds the last one
    ''' created, Cerrar.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    Private tsbSep As ToolStripSeparator

    Private Sub frmestrategias_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ts.Visible = True
        VisibleMenu(True)
        ' On every later activation the select permission is checked again, and the form closes if
        ' it has been lost.
        If m_blnMostrado Then
            If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", 1106, g_strConexion, dgvDepartamento), ts, tsmRegistro, dgvDepartamento).PermisoSelect Then
                Me.Close()
            End If
        End If
    End Sub

    Private Sub frmestrategias_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ts.Visible = False
        VisibleMenu(False)
    End Sub

    Private Sub frmestrategias_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ts.Visible = False
        Me.Dispose()
    End Sub

    Private Sub frmestrategias_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.WindowState = FormWindowState.Maximized
        With dgvDepartamento
            ' Columns come only from the designer, and the code cells are read by column name in
            ' edit and delete.
            .AutoGenerateColumns = False
        End With
        LlenarDepartamento()
    End Sub

    Private Sub LlenarDepartamento()
        ' L0 is reached both after a normal fill and on an error, so f_blnError runs on both
        ' paths.
        On Error GoTo L0
        With dgvDepartamento
            .DataSource = SqlS.f_dsDataSet("SELECT * FROM estrategias ORDER BY cod_estrategias", "estrategias", cn, Nothing)
            .DataMember = "estrategias"
            .Refresh()
        End With
L0:     If f_blnError("") Then
        End If
    End Sub

    ''' <summary>
    ''' Called with True on activation and False on deactivation. The toolbar buttons therefore
    ''' exist only while this form is active.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        ' Resume Next lets the remaining steps run if any single item creation, lookup or dispose
        ' raises an error.
        On Error Resume Next
        Dim tsr As ToolStrip
        tsr = ts
        If Visible = True Then
            tsb = New ToolStripButton
            tsb.Name = "tsbNuevo"
            tsb.Text = "Nuevo"
            tsb.Image = My.Resources.nuevo24
            ' Each toolbar button is wired by AddHandler to the matching menu handler, so both
            ' controls run the same permission checks and actions.
            AddHandler tsb.Click, AddressOf tsmNuevo_Click
            tsr.Items.Add(tsb)
            Me.tsmNuevo.Image = My.Resources.nuevo24
            tsbSep = New ToolStripSeparator
            tsbSep.Name = "tsbSep1"
            tsr.Items.Add(tsbSep)
            tsb = New ToolStripButton
            tsb.Name = "tsbModificar"
            tsb.Text = "Modificar"
            tsb.Image = My.Resources.modificar24
            AddHandler tsb.Click, AddressOf tsmModificar_Click
            tsr.Items.Add(tsb)
            Me.tsmModificar.Image = My.Resources.modificar24
            tsb = New ToolStripButton
            tsb.Name = "tsbEliminar"
            tsb.Text = "Eliminar"
            tsb.Image = My.Resources.eliminar24
            AddHandler tsb.Click, AddressOf tsmEliminar_Click
            tsr.Items.Add(tsb)
            Me.tsmEliminar.Image = My.Resources.eliminar24

            tsbSep = New ToolStripSeparator
            tsbSep.Name = "tsbSep3"
            tsr.Items.Add(tsbSep)

            tsb = New ToolStripButton
            tsb.Name = "tsbRefrescar"
            tsb.Text = "Refrescar"
            tsb.Image = My.Resources.refrescar24
            AddHandler tsb.Click, AddressOf tsmRefrescar_Click
            tsr.Items.Add(tsb)
            Me.tsmRefrescar.Image = My.Resources.refrescar24

            tsbSep = New ToolStripSeparator
            tsbSep.Name = "tsbSep4"
            tsr.Items.Add(tsbSep)

            tsb = New ToolStripButton
            tsb.Name = "tsbImprimir"
            tsb.Text = "Imprimir"
            tsb.Image = My.Resources.imprimir24
            AddHandler tsb.Click, AddressOf tsmImprimir_Click
            tsr.Items.Add(tsb)
            Me.tsmImprimir.Image = My.Resources.Recursos.imprimir24

            tsbSep = New ToolStripSeparator
            tsbSep.Name = "tsbSep5"
            tsr.Items.Add(tsbSep)

            tsb = New ToolStripButton
            tsb.Name = "tsbCerrar"
            tsb.Text = "Cerrar"
            tsb.Image = My.Resources.cerrar24
            AddHandler tsb.Click, AddressOf tsmCerrar_Click
            tsr.Items.Add(tsb)

        Else
            ' Items are found by the Name strings given when they were built and disposed, which
            ' also takes them off the shared toolbar.
            tsr.Items.Item("tsbNuevo").Dispose()
            tsr.Items.Item("tsbSep1").Dispose()
            tsr.Items.Item("tsbModificar").Dispose()
            tsr.Items.Item("tsbEliminar").Dispose()
            tsr.Items.Item("tsbSep2").Dispose()
            tsr.Items.Item("tsbBuscar").Dispose()
            tsr.Items.Item("tsbSep3").Dispose()
            tsr.Items.Item("tsbImprimir").Dispose()
            tsr.Items.Item("tsbSep4").Dispose()
            tsr.Items.Item("tsbRefrescar").Dispose()
            tsr.Items.Item("tsbSep5").Dispose()
            tsr.Items.Item("tsbCerrar").Dispose()
        End If
        Me.tsmSalir.Image = My.Resources.salir24
    End Sub

    Private Sub frmestrategias_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' First permission check, made once the form is on screen; the flag set afterwards lets
        ' Activated take over later checks.
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", 1106, g_strConexion, dgvDepartamento), ts, tsmRegistro, dgvDepartamento).PermisoSelect Then Me.Close()
        m_blnMostrado = True
        Me.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub dgvDepartamento_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDepartamento.RowEnter
        ' RowIndex of the entered row, kept for the toolbar and menu actions that follow.
        m_intRow = e.RowIndex
    End Sub

    Private Sub tsmEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        On Error GoTo L0
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Eliminar", 1106, g_strConexion, dgvDepartamento), ts, tsmRegistro, dgvDepartamento).PermisoDelete Then Exit Sub
        ' With an empty grid there is no row at m_intRow to delete.
        If dgvDepartamento.RowCount = 0 Then Exit Sub
        ' The default button is No, so pressing Enter cancels.
        If MsgBox("Desea eliminar el registro seleccionado? ", MsgBoxStyle.Question + vbYesNo + vbDefaultButton2, My.Application.Info.ProductName) = vbNo Then Exit Sub
        ' The delete runs inside g_Tran, so the error path at L0 can pass the same transaction to
        ' DeshacerTransaccion.
        g_Tran = cn.BeginTransaction
        ' Single quotes in the code are doubled before it is placed in the SQL literal; for
        ' example, A'1 becomes A''1.
        SqlS.f_intSQL("DELETE FROM estrategias WHERE Cod_estrategias= '" + Replace(dgvDepartamento.Rows(m_intRow).Cells("Cod_estrategias").Value.ToString, "'", "''") + "'", cn, g_Tran)
        g_Tran.Commit()
        ' The grid row is removed only after the commit succeeds, so a failed delete leaves the
        ' grid unchanged.
        dgvDepartamento.Rows.RemoveAt(m_intRow)
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", 1106, g_strConexion, dgvDepartamento), ts, tsmRegistro, dgvDepartamento).PermisoSelect Then Me.Close()
' Both the normal path and the error path arrive here, and f_blnError decides whether the
' transaction is undone.
L0:     If f_blnError("") Then SqlS.DeshacerTransaccion(g_Tran)
    End Sub

    Private Sub tsmModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        If dgvDepartamento.RowCount = 0 Then Exit Sub
        Dim tblDepartamento As DataTable
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Actualizar", 1106, g_strConexion, dgvDepartamento), ts, tsmRegistro, dgvDepartamento).PermisoUpdate Then Exit Sub
        ' The full record is read again from the database instead of the grid, using the same
        ' quote doubling as delete.
        tblDepartamento = SqlS.f_dtDataTable("SELECT * FROM estrategias WHERE cod_estrategias= '" & Replace(dgvDepartamento.Rows(m_intRow).Cells("cod_estrategias").Value.ToString, "'", "''") & "'", g_strConexion)
        With frmestrategiasRegistro
            ' The fields are filled and g_blnEditando is set to True only when the code still
            ' matches a row.
            If tblDepartamento.Rows.Count > 0 Then
                .txtCodigo.Text = tblDepartamento.Rows(0)("Cod_estrategias").ToString
                ActDes(.txtCodigo, False, Nothing, "Vacio", "Vacio")
                .txtdepartamento.Text = tblDepartamento.Rows(0)("nom_estrategias").ToString
                .txtpais.Text = tblDepartamento.Rows(0)("det_estrategias").ToString
                .cbotactica1.Text = tblDepartamento.Rows(0)("nom_tactica1").ToString
                .cbotactica2.Text = tblDepartamento.Rows(0)("nom_tactica2").ToString
                .cbotactica3.Text = tblDepartamento.Rows(0)("nom_tactica3").ToString
                .cbotactica4.Text = tblDepartamento.Rows(0)("nom_tactica4").ToString
                .cbotactica5.Text = tblDepartamento.Rows(0)("nom_tactica5").ToString
                g_blnEditando = True
            End If
            ' The dialog opens even when no row was found; in that case g_blnEditando keeps its
            ' previous value.
            .ShowDialog()
        End With
        ' After the modal dialog closes, update permission is checked again, and the form closes
        ' if it has been lost.
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Actualizar", 1106, g_strConexion, dgvDepartamento), ts, tsmRegistro, dgvDepartamento).PermisoUpdate Then Me.Close()
    End Sub

    Private Sub tsmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Insertar", 1106, g_strConexion, dgvDepartamento), ts, tsmRegistro, dgvDepartamento).PermisoInsert Then Exit Sub
        ' Clears the shared flag that the edit path sets to True before the same dialog is opened.
        g_blnEditando = False
        frmestrategiasRegistro.ShowDialog()
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", 1106, g_strConexion, dgvDepartamento), ts, tsmRegistro, dgvDepartamento).PermisoSelect Then Me.Close()
    End Sub

    Private Sub tsmImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmImprimir.Click
        On Error GoTo L0

        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", 1106, g_strConexion, dgvDepartamento), ts, tsmRegistro, dgvDepartamento).PermisoSelect Then
            Exit Sub
        End If
        With frmReporteNet
            ' The wait cursor covers report loading and data retrieval, and it is reset before the
            ' modal viewer opens.
            Cursor.Current = Cursors.WaitCursor
            .Text = "Departamentos"
            With .g_Reporte
                .Load(My.Application.Info.DirectoryPath + "\Reportes\departamento.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
                ' The value is upper-cased and wrapped in single quotes so the formula text is a
                ' string literal.
                .DataDefinition.FormulaFields("Entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
                .DataDefinition.FormulaFields("Informacion").Text = "'" & UCase(g_strInformacion) & "'"
                ' The report's data source is set from a separate query run on g_strConexion.
                .SetDataSource(SqlS.f_dtDataTable("SELECT * FROM  departamento ", g_strConexion))
            End With
            Cursor.Current = Cursors.Arrow
            .ShowDialog()
        End With
L0:     If f_blnError("") Then
        End If
    End Sub

    Private Sub tsmRefrescar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmRefrescar.Click
        LlenarDepartamento()
        ' The grid is reloaded first, and then the select permission is checked again.
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", 1106, g_strConexion, dgvDepartamento), ts, tsmRegistro, dgvDepartamento).PermisoSelect Then Me.Close()
    End Sub

    ''' <summary>
    ''' This handler has no Handles clause; it runs only through the toolbar button wired in
    ''' VisibleMenu.
    ''' </summary>
    Private Sub tsmCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub


End Class
