' A search screen that looks up records in the tercero table by a name or identification fragment
' and shows the matches in a grid, from which the user can edit, delete or print them. On
' activation the form adds its own buttons to the shared tool strip ts, and on deactivation it
' clears them. Most actions first recheck permissions for code 2204 through SqlS.f_Permiso, then
' refresh the bar with f_ActBarraGeneral, and close the form when select permission is missing.
' Buscar_Tercero keeps its last query in m_strSQL, and printing runs that query again, so the
' report follows the most recent search.
Imports System.Windows.Forms

Public Class frmActivaTerceroNomina
    ''' <summary>
    ''' Last query built by Buscar_Tercero; tsmImprimir_Click runs it again as the report's data
    ''' source.
    ''' </summary>
    Private m_strSQL As String
    Private m_strReporte As String
    ''' <summary>
    ''' After VisibleMenu runs, this points at the Buscar tool strip button, whose Checked state
    ''' decides the layout in frm_Resize.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    Private tsbSep As ToolStripSeparator
    ''' <summary>
    ''' Builds the query with a CASE that turns est_tercero codes 1 to 3 into labels and everything
    ''' else into 'Otro'. The filter comes from whichever radio button is checked; if neither is
    ''' checked, no WHERE clause is added and the whole table is returned.
    ''' </summary>
    Public Sub Buscar_Tercero()
        Me.stbTotalRegistros.Text = ""
        Me.stbRegistroXdeY.Text = ""
        Me.stbTotalRegistros.Text = "Realizando búsqueda..."

        g_dtmFechaServidor = f_dtmFechaServidor(g_strConexion)

        ' Lets the "Realizando búsqueda..." text repaint before the query blocks the UI thread.
        Application.DoEvents()

        m_strSQL = "SELECT cod_ter, nit_ter, pri_apellido, seg_apellido, pri_nombre, otr_nombre, " &
                   "CASE est_tercero " &
                        "WHEN '1' THEN 'Activo' " &
                        "WHEN '2' THEN 'Pensionado' " &
                        "WHEN '3' THEN 'Retirado' " &
                        "ELSE 'Otro' " &
                    "END AS est_tercero  FROM tercero "
        ' Single quotes are doubled so the input stays inside the literal; for example, typing ana
        ' gives WHERE nom_ter LIKE '%ana%' ORDER BY nom_ter.
        If Me.rbtPersonal.Checked = True Then
            m_strSQL = m_strSQL & "WHERE nom_ter LIKE '%" & Replace(Me.txtNombre.Text, "'", "''") & "%' ORDER BY nom_ter"
        ElseIf Me.rbtIdentificacion.Checked = True Then
            m_strSQL = m_strSQL & "WHERE num_identificacion LIKE '%" & Replace(Me.txtIdentificacion.Text, "'", "''") & "%' ORDER BY num_identificacion"
        End If

        With Me.dgvPersonal
            ' The table name "c" passed here must match DataMember below, or the grid binds
            ' nothing.
            .DataSource = f_dsDataSet(m_strSQL, "c", cn, Nothing)
            .DataMember = "c"
        End With

        ' With zero rows the method returns early and leaves the empty grid bound.
        If dgvPersonal.RowCount = 0 Then
            Me.stbTotalRegistros.Text = "No se encontraron coincidencias"
            Exit Sub
        End If

        Me.stbTotalRegistros.Text = "Total registros: " & FormatNumber(dgvPersonal.RowCount, 0)

        Dim strError As String = ""
        pg.f_blnError(strError)

    End Sub

    ''' <summary>
    ''' Runs the search, then checks permissions. Any error jumps to L, and the normal path also
    ''' falls through to L; the progress bar is reset only when f_blnError reports an error.
    ''' </summary>
    Friend Sub btnBuscar_Click(sender As System.Object, e As System.EventArgs) Handles btnBuscar.Click
        On Error GoTo L
        Buscar_Tercero()

        Dim m_Permiso As clsPermiso

        m_Permiso = SqlS.f_Permiso("Seleccionar", 2204, g_strConexion, New Object() {dgvPersonal})
        m_Permiso = SqlS.f_ActBarraGeneral(m_Permiso, ts, tsmRegistro, dgvPersonal)
        If Not m_Permiso.PermisoSelect Then Me.Close()

L:      Dim strError As String = ""
        If pg.f_blnError(strError) = True Then
            Me.pgb.Value = 0
        End If
    End Sub

    Private Sub frm_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ts.Visible = False
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Centres grp at the top of the client area. If the Buscar button is unchecked, the grid fills
    ''' everything above the status strip; if it is checked, the grid starts 4 pixels below grp. For
    ''' example, with a client width of 800 and grp 400 wide, Left = 200. Errors here, such as tsb
    ''' not yet being created, are ignored.
    ''' </summary>
    Private Sub frm_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        On Error Resume Next
        With Me.grp
            .Top = 0
            .Left = (Me.ClientRectangle.Width / 2) - (.Width / 2)
            .Visible = False
        End With
        If Me.tsb.Checked = False Then
            With dgvPersonal
                .SetBounds(0, 0, Me.ClientRectangle.Width, Me.ClientRectangle.Height - sst.Height)
            End With
        Else
            Me.grp.Visible = True
            With dgvPersonal
                .SetBounds(0, Me.grp.Height + 4, Me.ClientRectangle.Width, Me.ClientRectangle.Height - Me.grp.Height - sst.Height - 4)
            End With
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Each text box is enabled only while its own radio button is checked, so only one filter
    ''' field can be edited at a time.
    ''' </summary>
    Private Sub rbt_CheckedChanged(sender As Object, e As System.EventArgs) Handles rbtPersonal.CheckedChanged, rbtIdentificacion.CheckedChanged
        pg.ActDes(Me.txtNombre, Me.rbtPersonal.Checked, Nothing, "Vacio", "Vacio")
        pg.ActDes(Me.txtIdentificacion, Me.rbtIdentificacion.Checked, Nothing, "Vacio", "Vacio")
    End Sub

    ''' <summary>
    ''' With Visible True, adds Modificar, Buscar and Cerrar buttons with separators to ts;
    ''' otherwise clears every item. Because Activated adds and Deactivate clears, the buttons do
    ''' not pile up across activations.
    ''' </summary>
    Private Sub VisibleMenu(Optional Visible As Boolean = True)
        On Error Resume Next
        With ts
            If Visible = True Then
                ' tsb is reused for each button and pointed back at tsbBuscar at the end of this
                ' block.
                tsb = New ToolStripButton
                tsb.Name = "tsbModificar"
                tsb.Text = "Modificar"
                tsb.Image = My.Resources.modificar24
                AddHandler tsb.Click, AddressOf tsmModificar_Click
                .Items.Add(tsb)
                Me.tsmModificar.Image = My.Resources.modificar24

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep2"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbBuscar"
                tsb.Text = "Buscar"
                tsb.Image = My.Resources.buscar24
                ' Starts the toggle button in the same state as the search panel.
                tsb.Checked = Me.grp.Visible
                AddHandler tsb.Click, AddressOf tsmBuscar_Click
                .Items.Add(tsb)
                Me.tsmBuscar.Image = My.Resources.buscar24

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep4"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbCerrar"
                tsb.Text = "Cerrar"
                tsb.Image = My.Resources.cerrar24
                AddHandler tsb.Click, AddressOf tsmCerrar_Click
                .Items.Add(tsb)
                tsb = CType(.Items("tsbBuscar"), ToolStripButton)

            Else
                .Items.Clear()
            End If

            Me.tsmSalir.Image = My.Resources.salir24

        End With
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Empties the shared tool strip and releases frmActivo so another form can take over the bar.
    ''' </summary>
    Private Sub frm_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        VisibleMenu(False)
        frmActivo = Nothing
    End Sub

    Private Sub frm_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ts.Visible = True
        frmActivo = Me
        VisibleMenu()
    End Sub

    Private Sub frm_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        On Error Resume Next
        Me.btnBuscar.Image = My.Resources.buscar16
        On Error GoTo 0

        Me.WindowState = FormWindowState.Maximized

        ' Hides cod_ter from view; edit and delete still read its value from the current row.
        pg.ColumnasInvisibles(Me.dgvPersonal, New DataGridViewColumn() {Me.cod_ter})

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Focuses the identification box and closes the form at once if the user lacks select
    ''' permission.
    ''' </summary>
    Private Sub frm_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown

        ts.Visible = True

        Me.txtIdentificacion.Focus()
        Dim m_Permiso As clsPermiso

        m_Permiso = SqlS.f_Permiso("Seleccionar", 2204, g_strConexion, New Object() {dgvPersonal})
        m_Permiso = SqlS.f_ActBarraGeneral(m_Permiso, ts, tsmRegistro, dgvPersonal)
        If Not m_Permiso.PermisoSelect Then Me.Close()

        Me.WindowState = FormWindowState.Maximized


    End Sub

    ''' <summary>
    ''' Needs insert permission. It clears g_blnEditando so the registration form opens in
    ''' new-record mode, and it searches again only when that dialog returns OK.
    ''' </summary>
    Private Sub tsmNuevo_Click(sender As System.Object, e As System.EventArgs)
        Dim m_Permiso As clsPermiso

        m_Permiso = SqlS.f_Permiso("Insertar", 2204, g_strConexion, New Object() {dgvPersonal})
        m_Permiso = SqlS.f_ActBarraGeneral(m_Permiso, ts, tsmRegistro, dgvPersonal)

        If m_Permiso.PermisoInsert Then
            g_blnEditando = False
            If frmAsignacionLaboralRegistro.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                Buscar_Tercero()
            End If

            m_Permiso = SqlS.f_Permiso("Seleccionar", 2204, g_strConexion, New Object() {dgvPersonal})
            m_Permiso = SqlS.f_ActBarraGeneral(m_Permiso, ts, tsmRegistro, dgvPersonal)
            If Not m_Permiso.PermisoSelect Then Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Needs update permission. It loads the current row's record from view_tercero by cod_ter,
    ''' locks the identification and name fields, and opens frmActivaTerceroNominaRegistro in edit
    ''' mode. If the grid has no current row, the error jumps to L.
    ''' </summary>
    Private Sub tsmModificar_Click(sender As Object, e As EventArgs) Handles tsmModificar.Click
        On Error GoTo L
        Dim m_Permiso As clsPermiso
        With frmActivaTerceroNominaRegistro

            m_Permiso = SqlS.f_Permiso("actualizar", 2204, g_strConexion, New Object() {dgvPersonal})
            m_Permiso = SqlS.f_ActBarraGeneral(m_Permiso, ts, tsmRegistro, dgvPersonal)

            If Not m_Permiso.PermisoUpdate Then Exit Sub

            Dim dtResultado As DataTable

            dtResultado = f_dtDataTable("SELECT * FROM view_tercero WHERE cod_ter ='" & Replace(Convert.ToString(Me.dgvPersonal("cod_ter", Me.dgvPersonal.CurrentRow.Index).Value), "'", "''") & "' ", g_strConexion)

            ' Stops quietly when the record no longer exists in the view.
            If dtResultado.Rows.Count = 0 Then Exit Sub

            g_blnEditando = True
            pg.ActDes(.txtIdentificacion, False, Nothing, "Vacio", "Vacio")
            pg.ActDes(.txtNombre, False, Nothing, "Vacio", "Vacio")
            .txtIdentificacion.Text = CStr(dtResultado.Rows(0).Item("nit_ter"))
            .txtCodigo.Text = CStr(dtResultado.Rows(0).Item("cod_ter"))
            .txtNombre.Text = CStr(dtResultado.Rows(0).Item("nom_ter"))

            ' Maps the state code to a combo index: an empty value gives index 3, and otherwise
            ' the code minus 1 is used, so '2' gives index 1. This matches the CASE order in
            ' Buscar_Tercero.
            If pg.f_strNulo(dtResultado.Rows(0).Item("est_tercero").ToString.Trim) = "" Then
                .cboEstado.SelectedIndex = 3
            Else
                .cboEstado.SelectedIndex = pg.f_strNulo(dtResultado.Rows(0).Item("est_tercero")) - 1
            End If

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Buscar_Tercero()
            End If
        End With

        ' Permissions are checked again after the dialog closes, and the form closes if select
        ' permission is gone.
        m_Permiso = SqlS.f_Permiso("Seleccionar", 2204, g_strConexion, New Object() {dgvPersonal})
        m_Permiso = SqlS.f_ActBarraGeneral(m_Permiso, ts, tsmRegistro, dgvPersonal)

        If Not m_Permiso.PermisoSelect Then
            Me.Close()
        End If


L:      Dim strError As String = ""
        pg.f_blnError(strError)
    End Sub

    Private Sub tsmCerrar_Click(sender As System.Object, e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Deletes the selected person's rows from thu_tercero_cargo inside a transaction on cn, then
    ''' removes the grid row locally without querying again.
    ''' </summary>
    Private Sub tsmEliminar_Click(sender As System.Object, e As System.EventArgs)

        On Error GoTo L


        If Me.dgvPersonal.RowCount = 0 Then Exit Sub

        Dim m_Permiso As clsPermiso

        m_Permiso = SqlS.f_Permiso("delete", 2204, g_strConexion, New Object() {dgvPersonal})
        m_Permiso = SqlS.f_ActBarraGeneral(m_Permiso, ts, tsmRegistro, dgvPersonal)

        If Not m_Permiso.PermisoDelete Then Exit Sub
        ' DefaultButton2 makes No the default, so pressing Enter does not delete.
        If MsgBox("Desea eliminar el registro seleccionado.",
                  MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 +
                  MsgBoxStyle.Question, g_strApp) = vbNo Then Exit Sub
        g_Tran = cn.BeginTransaction

        SqlS.f_intSQL("DELETE FROM thu_tercero_cargo WHERE cod_tercero ='" & Replace(Convert.ToString(Me.dgvPersonal("cod_ter", Me.dgvPersonal.CurrentRow.Index).Value), "'", "''") & "'", cn, g_Tran)
        g_Tran.Commit()

        Me.dgvPersonal.Rows.RemoveAt(Me.dgvPersonal.CurrentRow.Index)

        m_Permiso = SqlS.f_Permiso("Seleccionar", 2204, g_strConexion, New Object() {dgvPersonal})
        m_Permiso = SqlS.f_ActBarraGeneral(m_Permiso, ts, tsmRegistro, dgvPersonal)

        ' On success the code still falls through to L; a rollback happens there only if
        ' f_blnError reports an error.
        If Not m_Permiso.PermisoSelect Then Me.Close() : Exit Sub

L:      Dim strError As String = ""
        If pg.f_blnError(strError) = True Then
            SqlS.DeshacerTransaccion(g_Tran)
        End If
    End Sub

    ''' <summary>
    ''' Loads ACTIVA_TERCERO_NOMINA.rpt from the Reportes folder under the application directory.
    ''' The entity and information values are wrapped in single quotes because Crystal formula
    ''' fields expect string literals.
    ''' </summary>
    Private Sub tsmImprimir_Click(sender As Object, e As System.EventArgs)
        On Error GoTo L

        Dim m_Permiso As clsPermiso
        m_Permiso = SqlS.f_Permiso("Seleccionar", 2204, g_strConexion, New Object() {dgvPersonal})
        m_Permiso = SqlS.f_ActBarraGeneral(m_Permiso, ts, tsmRegistro, dgvPersonal)

        If Not m_Permiso.PermisoSelect Then Me.Close() : Exit Sub

        With frmReporteNet
            .g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\ACTIVA_TERCERO_NOMINA.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)

            .g_Reporte.DataDefinition.FormulaFields("entidad").Text = "'" & g_strNombreEntidad & "'"
            .g_Reporte.DataDefinition.FormulaFields("informacion").Text = "'" & g_strInformacion & "'"

            .g_Reporte.SetDataSource(SqlS.f_dtDataTable(m_strSQL, g_strConexion))
            .Text = "Talento humano"

            .ShowDialog()

        End With

L:      Dim strError As String = ""
        pg.f_blnError(strError)

    End Sub


    ''' <summary>
    ''' Toggles the search panel. The Buscar button is looked up again by name because VisibleMenu
    ''' recreates the items on every activation; frm_Resize is then called directly to redo the
    ''' layout.
    ''' </summary>
    Private Sub tsmBuscar_Click(sender As System.Object, e As System.EventArgs) Handles tsmBuscar.Click
        Me.grp.Visible = Not Me.grp.Visible
        Me.tsb = CType(ts.Items("tsbBuscar"), ToolStripButton)
        Me.tsb.Checked = Me.grp.Visible
        Me.tsmBuscar.Checked = Me.grp.Visible
        frm_Resize(Me, New System.EventArgs)
        Me.txtNombre.Focus()
    End Sub

    ''' <summary>
    ''' Closes mdiMenu, not only this form.
    ''' </summary>
    Private Sub tsmSalir_Click(sender As System.Object, e As EventArgs) Handles tsmSalir.Click
        mdiMenu.Close()
    End Sub


    Private Sub dgvPersonal_CellEnter(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPersonal.CellEnter
        ' Shows a 1-based position; for example, row index 4 of 10 rows gives "Registro: 5 de 10".
        Me.stbRegistroXdeY.Text = "Registro: " & FormatNumber(Me.dgvPersonal.CurrentRow.Index + 1, 0) & " de " & FormatNumber(Me.dgvPersonal.RowCount, 0)
    End Sub

    Private Sub dgvPersonal_Leave(sender As Object, e As System.EventArgs) Handles dgvPersonal.Leave
        Me.stbRegistroXdeY.Text = ""
    End Sub

End Class
