''' <summary>
''' Lists records of the `pais` table in a grid and lets the user search, add, edit, delete and
''' print them. A search builds a prefix query on code or name and fills the grid row by row. The
''' same query is kept in `m_strSQL` so the printed report matches the grid. While the form is
''' active it fills the shared toolbar `Variables.ts` with buttons wired to its own menu handlers,
''' and it clears them when deactivated. Most actions first ask `SqlS.f_Permiso` and
''' `SqlS.f_ActBarraGeneral` for a `clsPermiso` and then stop, close or dispose the form when the
''' needed flag is False.
''' </summary>
Public Class frmPais

    ''' <summary>
    ''' Stays False until `frm_Shown` has run its own permission check, so `frm_Activated` only
    ''' repeats that check on activations after the first display.
    ''' </summary>
    Private m_blnMostrado As Boolean
    ''' <summary>
    ''' Holds the last query built by `BuscarRegistro`, with its WHERE and ORDER BY. `Imprimir`
    ''' reuses it as the report's data, and while it is empty the report gets the whole table.
    ''' </summary>
    Private m_strSQL As String

    Public Sub New()
        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
    End Sub

    ''' <summary>
    ''' Runs each time the form gets focus: it rebuilds the toolbar and, once the form has been
    ''' shown, rechecks Select permission and closes the form if that permission is gone.
    ''' </summary>
    Private Sub frm_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated

        Dim clsP As clsPermiso
        Dim tsm As ToolStripMenuItem
        Dim dgv As DataGridView

        Variables.ts.Visible = True

        Call VisibleMenu()

        If m_blnMostrado = True Then
            ' The grid and menu go to `f_ActBarraGeneral` through locals and are assigned back
            ' afterwards, so anything the call hands back through those arguments reaches the
            ' form's fields.
            clsP = SqlS.f_Permiso("Seleccionar", Variables.enumForm.frmPais, Variables.g_strConexion, dgvDatos)
            tsm = tsmRegistro
            dgv = dgvDatos
            clsP = SqlS.f_ActBarraGeneral(clsP, ts, tsm, dgv)
            dgvDatos = dgv
            tsmRegistro = tsm
            With clsP
                If .PermisoSelect = False Then
                    Me.Close()
                    Exit Sub
                End If
            End With
        End If

    End Sub

    ''' <summary>
    ''' Empties the shared toolbar, whose buttons call this form's handlers, and `frm_Activated`
    ''' adds them again on the next activation.
    ''' </summary>
    Private Sub frm_Deactivate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        Call VisibleMenu(False)
    End Sub

    Private Sub frm_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        '----------------
        'Es Shown en vez de Load porque así se actualiza el control
        Dim clsP As clsPermiso = SqlS.f_Permiso("Seleccionar", Variables.enumForm.frmPais, Variables.g_strConexion, dgvDatos)
        ' The permission check runs before anything else, so a user without Select rights sees the
        ' form close before any search or layout happens.
        With clsP
            Dim tsm As ToolStripMenuItem = tsmRegistro
            Dim dgv As DataGridView = dgvDatos
            clsP = SqlS.f_ActBarraGeneral(clsP, ts, tsm, dgv)
            dgvDatos = dgv
            tsmRegistro = tsm
            If .PermisoSelect = False Then
                Me.Close()
                Exit Sub
            End If
        End With
        ' Errors while maximizing or toggling the search panel are ignored, and the form still
        ' finishes opening.
        On Error Resume Next
        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True
        ' Passing Nothing runs the same toggle as the menu item. It flips `grp.Visible`, syncs the
        ' toolbar button and lays the form out again before the first search.
        Call tsmBuscar_Click(Nothing, Nothing)
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' With automatic columns off, the grid keeps its designer columns, which `BuscarRegistro`
    ''' fills by the names `ide_pais`, `cod_pais` and `nom_pais`.
    ''' </summary>
    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' A missing button image is skipped instead of stopping the form from loading.
        On Error Resume Next
        btnBuscar.Image = My.Resources.buscar16
        On Error GoTo 0

        With dgvDatos
            .AutoGenerateColumns = False
        End With

    End Sub

    ''' <summary>
    ''' Hides the shared toolbar because no `frmPais` buttons remain useful once this form is gone.
    ''' </summary>
    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Variables.ts.Visible = False
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Centres the search panel at the top and hides it, then shows it again only when the search
    ''' button is checked. For example, a client width of 1000 and a panel width of 400 give Left =
    ''' 500 - 200 = 300.
    ''' </summary>
    Private Sub frm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        On Error Resume Next
        With Me.grp
            .Top = 0
            .Left = (Me.ClientRectangle.Width / 2) - (.Width / 2)
            .Visible = False
        End With

        ' VisibleMenu and tsmBuscar_Click point tsb at the search button, and the layout follows
        ' its Checked state.
        If tsb.Checked = False Then
            With dgvDatos
                .SetBounds(0, 0, Me.ClientRectangle.Width, Me.ClientRectangle.Height)
            End With
        Else
            ' With a panel height of 100, a status strip height of 22 and a client height of 700,
            ' the grid starts at 104 and is 700 - 100 - 22 - 4 = 574 high.
            grp.Visible = True
            With dgvDatos
                .SetBounds(0, grp.Height + 4, Me.ClientRectangle.Width, Me.ClientRectangle.Height - grp.Height - sst.Height - 4)
            End With
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Shows the 1-based position of the current row out of the total, so entering the third of ten
    ''' rows shows "Registro: 3 de 10". `FormatNumber` with 0 decimals adds digit grouping for large
    ''' counts.
    ''' </summary>
    Private Sub dgvDatos_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDatos.CellEnter
        stbRegistroXdeY.Text = "Registro: " & FormatNumber(dgvDatos.CurrentRow.Index + 1, 0) & " de " & FormatNumber(dgvDatos.RowCount, 0)
    End Sub

    Private Sub dgvDatos_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvDatos.Leave
        Me.stbRegistroXdeY.Text = ""
    End Sub

    ''' <summary>
    ''' When `Visible` is True, appends the buttons Nuevo, Modificar, Eliminar, Buscar, Imprimir,
    ''' Cerrar and Salir, with separators, to `Variables.ts`. Each button's Click runs the matching
    ''' menu handler, so the toolbar and the Registro menu share code. When `Visible` is False, the
    ''' toolbar is emptied instead. Any failing statement, such as a missing image, is skipped and
    ''' the rest still runs.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)

        On Error Resume Next
        With Variables.ts
            If Visible = True Then
                'Botones de la Barra
                tsb = New ToolStripButton
                With tsb
                    .Name = "tsbNuevo"
                    .Text = "Nuevo"
                    .Image = My.Resources.nuevo24
                    AddHandler .Click, AddressOf tsmNuevo_Click
                End With
                .Items.Add(tsb)

                'Menu Registro
                tsmNuevo.Image = My.Resources.nuevo24

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep1"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                With tsb
                    .Name = "tsbModificar"
                    .Text = "Modificar"
                    .Image = My.Resources.modificar24
                    AddHandler .Click, AddressOf tsmModificar_Click
                End With
                .Items.Add(tsb)

                'Menu Registro
                tsmModificar.Image = My.Resources.modificar24

                tsb = New ToolStripButton
                With tsb
                    .Name = "tsbEliminar"
                    .Text = "Eliminar"
                    .Image = My.Resources.eliminar24
                    AddHandler .Click, AddressOf tsmEliminar_Click
                End With
                .Items.Add(tsb)

                'Menu Registro
                tsmEliminar.Image = My.Resources.eliminar24

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep2"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                With tsb
                    .Name = "tsbBuscar"
                    .Text = "Buscar"
                    .Image = My.Resources.buscar24
                    ' The search button starts checked to match the panel, so its state survives
                    ' the toolbar being rebuilt on every activation.
                    .Checked = grp.Visible
                    AddHandler .Click, AddressOf tsmBuscar_Click
                End With
                .Items.Add(tsb)

                'Menu Registro
                tsmBuscar.Image = My.Resources.buscar24

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep3"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                With tsb
                    .Name = "tsbImprimir"
                    .Text = "Imprimir"
                    .Image = My.Resources.imprimir24
                    AddHandler .Click, AddressOf tsmImprimir_Click
                End With
                .Items.Add(tsb)

                'Menu Registro
                tsmImprimir.Image = My.Resources.imprimir24

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep4"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                With tsb
                    .Name = "tsbCerrar"
                    .Text = "Cerrar"
                    .Image = My.Resources.cerrar24
                    AddHandler .Click, AddressOf tsmCerrar_Click
                End With
                .Items.Add(tsb)

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep5"
                .Items.Add(tsbSep)

                'Botones de la Barra
                tsb = New ToolStripButton
                With tsb
                    .Name = "tsbSalir"
                    .Text = "Salir"
                    .Image = My.Resources.salir24
                    AddHandler .Click, AddressOf tsmSalir_Click
                End With
                .Items.Add(tsb)
                ' `tsb` is reused for each new button, so here it is pointed back at the search
                ' button by name, which `frm_Resize` and `tsmBuscar_Click` read.
                tsb = .Items("tsbBuscar")
            Else
                Variables.ts.Items.Clear()
            End If

            'Menu Registro
            tsmSalir.Image = My.Resources.salir24
        End With
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Passes each search box, together with its radio button's Checked state, to `pg.ActDes`, and
    ''' is called whenever either radio button changes.
    ''' </summary>
    Private Sub ActivarObjetos()

        pg.ActDes(txtCodigo, rbtCodigo.Checked, Nothing, "Vacio", "Vacio")
        pg.ActDes(txtNombre, rbtNombre.Checked, Nothing, "Vacio", "Vacio")

    End Sub

    ''' <summary>
    ''' Prints the rows of the last search through the `frmReporteNet` viewer. Without Select
    ''' permission it returns quietly and, unlike the other checks, does not close the form.
    ''' </summary>
    Private Sub Imprimir()
        Dim clsP As clsPermiso
        Dim tsm As ToolStripMenuItem
        Dim dgv As DataGridView

        clsP = SqlS.f_Permiso("Seleccionar", Variables.enumForm.frmPais, Variables.g_strConexion, dgvDatos)
        tsm = tsmRegistro
        dgv = dgvDatos
        clsP = SqlS.f_ActBarraGeneral(clsP, ts, tsm, dgv)
        dgvDatos = dgv
        tsmRegistro = tsm
        With clsP
            If .PermisoSelect = False Then
                Exit Sub
            End If
        End With

        ' Any runtime error from here on jumps to `err`, where `pg.f_blnError` is called with an
        ' empty string.
        On Error GoTo err

        With frmReporteNet
            Cursor.Current = Cursors.WaitCursor
            .Text = "Países"

            With .g_Reporte
                ' The report file is read from the Reportes folder under the application
                ' directory.
                .Load(My.Application.Info.DirectoryPath & "\Reportes\pais.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
                ' Each formula value is upper-cased and wrapped in single quotes so the report
                ' formula receives it as a string literal.
                .DataDefinition.FormulaFields("entidad").Text = "'" & UCase(Variables.g_strNombreEntidad) & "'"
                .DataDefinition.FormulaFields("informacion").Text = "'" & UCase(Variables.g_strInformacion) & "'"
                .DataDefinition.FormulaFields("encabezado").Text = "'" & UCase("países") & "'"
                If String.IsNullOrEmpty(m_strSQL) = True Then m_strSQL = "SELECT * FROM pais "
                .SetDataSource(SqlS.f_dtDataTable(m_strSQL, Variables.g_strConexion))
            End With
            Cursor.Current = Cursors.Arrow
            .ShowDialog()
        End With

err:

        Dim strError As String = ""

        pg.f_blnError(strError)

    End Sub

    ''' <summary>
    ''' Clears the grid and builds a prefix search on the column picked by the radio buttons,
    ''' ordered by that same column. Single quotes are doubled, so a name box holding `Cote d'I`
    ''' becomes `WHERE nom_pais LIKE 'Cote d''I%'`.
    ''' </summary>
    Private Sub BuscarRegistro()
        Dim strSQL As String
        Dim i As Integer = 0
        Dim DT As DataTable
        Dim strCampoOrder As String = ""
        Dim dgR As DataGridViewRow

        'Recorrer el DataGridView y eliminar las filas
        dgvDatos.RowCount = 0
        stbTotalRegistros.Text = ""
        stbRegistroXdeY.Text = ""

        stbTotalRegistros.Text = "Realizando búsqueda..."
        ' Lets the "searching" status text paint before the query blocks the UI thread.
        Application.DoEvents()

        strSQL = "SELECT * FROM pais "

        If rbtCodigo.Checked = True Then
            strSQL &= "WHERE cod_pais LIKE '" & Replace(txtCodigo.Text, "'", "''") & "%' "
            strCampoOrder = "cod_pais"
        ElseIf rbtNombre.Checked = True Then
            strSQL &= "WHERE nom_pais LIKE '" & Replace(txtNombre.Text, "'", "''") & "%' "
            strCampoOrder = "nom_pais"
        End If

        strSQL &= "  ORDER BY " & strCampoOrder
        ' Saved before the query runs, so printing uses the same filter and order as the grid.
        m_strSQL = strSQL

        DT = SqlS.f_dtDataTable(strSQL, Variables.g_strConexion)

        ' With no matches, the grid stays empty and the permission refresh at the end of this
        ' method does not run.
        If DT.Rows.Count = 0 Then
            stbTotalRegistros.Text = "No se encontraron coincidencias"
            Exit Sub
        End If

        stbTotalRegistros.Text = "Total registros: " & FormatNumber(DT.Rows.Count, 0)
        ' The progress bar runs from 0 to Count - 1 while rows are added and is reset to 0
        ' afterwards.
        pgb.Maximum = DT.Rows.Count

        For i = 0 To DT.Rows.Count - 1
            dgvDatos.Rows.Add()
            ' The row just added is always the last one, so it is fetched by `RowCount - 1` before
            ' its cells are filled by column name.
            dgR = dgvDatos.Rows(dgvDatos.RowCount - 1)

            With dgR
                .Cells("ide_pais").Value = DT.Rows(i)("ide_pais")
                .Cells("cod_pais").Value = DT.Rows(i)("cod_pais")
                .Cells("nom_pais").Value = DT.Rows(i)("nom_pais")
            End With

            pgb.Value = i
        Next

        pgb.Value = 0

        Dim clsP As clsPermiso
        Dim tsm As ToolStripMenuItem
        Dim dgv As DataGridView

        ' The permission check is repeated with the filled grid passed in, and the form closes if
        ' Select is no longer allowed.
        clsP = SqlS.f_Permiso("Seleccionar", Variables.enumForm.frmPais, Variables.g_strConexion, dgvDatos)
        tsm = tsmRegistro
        dgv = dgvDatos
        clsP = SqlS.f_ActBarraGeneral(clsP, ts, tsm, dgv)
        dgvDatos = dgv
        tsmRegistro = tsm
        With clsP
            If .PermisoSelect = False Then
                Me.Close()
                Exit Sub
            End If
        End With

    End Sub

    ''' <summary>
    ''' An exception from the search is handed to `pg.f_blnError`. The permission refresh below
    ''' still runs whether the search succeeded, found nothing or failed.
    ''' </summary>
    Friend Sub btnBuscar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        Try
            Call BuscarRegistro()
        Catch ex As Exception
            Dim strError As String = ""
            pg.f_blnError(strError)
        End Try

        Dim clsP As clsPermiso
        Dim tsm As ToolStripMenuItem
        Dim dgv As DataGridView

        clsP = SqlS.f_Permiso("Seleccionar", Variables.enumForm.frmPais, Variables.g_strConexion, dgvDatos)
        tsm = tsmRegistro
        dgv = dgvDatos
        clsP = SqlS.f_ActBarraGeneral(clsP, ts, tsm, dgv)
        dgvDatos = dgv
        tsmRegistro = tsm
        With clsP
            If .PermisoSelect = False Then
                Me.Close()
                Exit Sub
            End If
        End With

    End Sub

    ''' <summary>
    ''' Both radio buttons share this handler, so changing the search mode always updates both boxes
    ''' together.
    ''' </summary>
    Private Sub rbt_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtCodigo.CheckedChanged, rbtNombre.CheckedChanged
        Call ActivarObjetos()
    End Sub

    ''' <summary>
    ''' Needs Insert permission. It clears the global `Variables.g_blnEditando` flag, which
    ''' `tsmModificar_Click` sets to True, before opening `frmPaisRegistro` modally. Afterwards it
    ''' rechecks Select permission and disposes the form if that permission is gone.
    ''' </summary>
    Private Sub tsmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click

        Dim clsP As clsPermiso
        Dim tsm As ToolStripMenuItem
        Dim dgv As DataGridView

        clsP = SqlS.f_Permiso("Insertar", Variables.enumForm.frmPais, Variables.g_strConexion, dgvDatos)
        tsm = tsmRegistro
        dgv = dgvDatos
        clsP = SqlS.f_ActBarraGeneral(clsP, ts, tsm, dgv)
        dgvDatos = dgv
        tsmRegistro = tsm
        With clsP
            If .PermisoInsert = False Then
                Exit Sub
            End If
        End With

        Variables.g_blnEditando = False
        With frmPaisRegistro
            .ShowDialog()
        End With

        clsP = SqlS.f_Permiso("Seleccionar", Variables.enumForm.frmPais, Variables.g_strConexion, dgvDatos)
        tsm = tsmRegistro
        dgv = dgvDatos
        clsP = SqlS.f_ActBarraGeneral(clsP, ts, tsm, dgv)
        dgvDatos = dgv
        tsmRegistro = tsm
        With clsP
            If .PermisoSelect = False Then
                Me.Dispose()
                Exit Sub
            End If
        End With

    End Sub

    Private Sub tsmCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmCerrar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Needs Update permission, and does nothing when `Procedimientos_Rey.f_blnNoModificaElimina`
    ''' returns True for the selected row's code. The record is reloaded from the database by
    ''' `ide_pais`, and the dialog opens only if that row still exists. With no current row,
    ''' `CurrentRow` is Nothing and the resulting error jumps to `err`.
    ''' </summary>
    Private Sub tsmModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmModificar.Click

        On Error GoTo err

        Dim clsP As clsPermiso
        Dim tsm As ToolStripMenuItem
        Dim dgv As DataGridView

        clsP = SqlS.f_Permiso("modificar", Variables.enumForm.frmPais, Variables.g_strConexion, dgvDatos)
        tsm = tsmRegistro
        dgv = dgvDatos
        clsP = SqlS.f_ActBarraGeneral(clsP, ts, tsm, dgv)
        dgvDatos = dgv
        tsmRegistro = tsm
        With clsP
            If .PermisoUpdate = False Then
                Exit Sub
            End If
        End With

        If Procedimientos_Rey.f_blnNoModificaElimina(dgvDatos.Rows(dgvDatos.CurrentRow.Index).Cells("cod_pais").Value) = True Then
            Exit Sub
        End If

        Variables.g_blnEditando = True
        Dim dtpais As DataTable
        dtpais = SqlS.f_dtDataTable("SELECT * FROM pais WHERE ide_pais ='" & Replace(dgvDatos.Rows(dgvDatos.CurrentRow.Index).Cells("ide_pais").Value & "", "'", "''") & "'", Variables.g_strConexion)

        With frmPaisRegistro
            If dtpais.Rows.Count > 0 Then
                ' The dialog receives the key in `strIDE` and the current code and name, and "
                ' (modificando)" is appended to its title before it is shown.
                .Text = .Text & " (modificando)"
                .strIDE = dtpais.Rows(0)("ide_pais")
                .txtCodigo.Text = dtpais.Rows(0)("cod_pais")
                .txtNombre.Text = dtpais.Rows(0)("nom_pais")
                .ShowDialog()
            End If
        End With

err:

        Dim strError As String = ""

        pg.f_blnError(strError)

    End Sub

    ''' <summary>
    ''' Needs Delete permission, passes the same `f_blnNoModificaElimina` check as editing, and asks
    ''' for confirmation with No as the default button. The delete runs inside a transaction on
    ''' `Variables.cn`. A failure is rolled back through `SqlS.DeshacerTransaccion` only when
    ''' `pg.f_blnError` returns True.
    ''' </summary>
    Private Sub tsmEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click

        Dim clsP As clsPermiso
        Dim tsm As ToolStripMenuItem
        Dim dgv As DataGridView

        clsP = SqlS.f_Permiso("eliminar", Variables.enumForm.frmPais, Variables.g_strConexion, dgvDatos)
        tsm = tsmRegistro
        dgv = dgvDatos
        clsP = SqlS.f_ActBarraGeneral(clsP, ts, tsm, dgv)
        dgvDatos = dgv
        tsmRegistro = tsm
        With clsP
            If .PermisoDelete = True Then

                Try

                    If Procedimientos_Rey.f_blnNoModificaElimina(dgvDatos.Rows(dgvDatos.CurrentRow.Index).Cells("cod_pais").Value) = True Then
                        Exit Sub
                    End If

                    If MessageBox.Show("Desea eliminar el registro seleccionado?", Variables.g_strApp, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                        Exit Sub
                    End If

                    Variables.g_Tran = Variables.cn.BeginTransaction
                    With Me.dgvDatos
                        SqlS.f_intSQL("DELETE FROM pais WHERE ide_pais ='" & _
                                      Replace(.Rows(.CurrentRow.Index).Cells("ide_pais").Value & "", "'", "''") & "' ", _
                                      Variables.cn, _
                                      Variables.g_Tran)
                        ' The grid row is removed only after `f_intSQL` returns without raising,
                        ' and before the commit.
                        .Rows.RemoveAt(.CurrentRow.Index)
                    End With
                    Variables.g_Tran.Commit()

                Catch ex As Exception
                    Dim strError As String = ""
                    If pg.f_blnError(strError) Then
                        SqlS.DeshacerTransaccion(Variables.g_Tran)
                    End If
                End Try

                ' After a delete attempt, Select permission is checked again, but losing it only
                ' ends this handler and does not close the form.
                clsP = SqlS.f_Permiso("seleccionar", Variables.enumForm.frmPais, Variables.g_strConexion, dgvDatos)
                tsm = tsmRegistro
                dgv = dgvDatos
                clsP = SqlS.f_ActBarraGeneral(clsP, ts, tsm, dgv)
                dgvDatos = dgv
                tsmRegistro = tsm
                With clsP
                    If .PermisoSelect = False Then
                        Exit Sub
                    End If
                End With

            End If

        End With

    End Sub

    ''' <summary>
    ''' Shared by the Buscar menu item, the toolbar button and `frm_Shown`. It flips the panel,
    ''' checks the toolbar button to match, runs the resize layout directly and puts focus in the
    ''' code box.
    ''' </summary>
    Private Sub tsmBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmBuscar.Click

        grp.Visible = Not (grp.Visible)
        tsb = Variables.ts.Items("tsbBuscar")
        tsb.Checked = grp.Visible
        frm_Resize(Me, New System.EventArgs)
        Call txtCodigo.Focus()

    End Sub

    Private Sub tsmImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmImprimir.Click
        Call Imprimir()
    End Sub

    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        ' Closes `mdiMenu` rather than this form.
        mdiMenu.Close()
    End Sub

    ''' <summary>
    ''' Rebuilt in each `VisibleMenu` call and left pointing at the search button, whose Checked
    ''' state decides the layout in `frm_Resize`.
    ''' </summary>
    Private WithEvents tsb As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' Holds only the last separator created, since each new separator replaces it.
    ''' </summary>
    Private tsbSep As System.Windows.Forms.ToolStripSeparator
    Private WithEvents tsbVerMovimientosTercero As System.Windows.Forms.ToolStripSplitButton
End Class
