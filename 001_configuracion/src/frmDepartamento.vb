' Shows the DEPARTAMENTO table in a maximized grid and lets the user add, edit, delete, refresh
' and print departments, checking a permission for each action before and after it runs. Load
' fills the grid, and Shown makes the first select-permission check and sets m_blnMostrado. After
' that, each Activated repeats the check, while Activated and Deactivate add and remove this
' form's buttons on the shared ts toolbar. Adding and editing happen in the
' frmDepartamentoRegistro dialog, and g_blnEditando tells it whether the record is new or
' existing. Delete and modify act on the grid row last entered, which m_intRow holds.
Imports SySObjects.SqlS
Imports FirebirdSql.Data.FirebirdClient

Public Class frmDepartamento
    ''' <summary>
    ''' Stays False until Shown runs, so the first Activated, which fires before Shown, skips the
    ''' permission check Shown is about to make.
    ''' </summary>
    Dim m_blnMostrado As Boolean 'Para controlar form modal
    ''' <summary>
    ''' Index of the grid row last entered; it starts at 0 and is the row that delete and modify act
    ''' on.
    ''' </summary>
    Dim m_intRow As Integer   'Para Recorer la grilla
    Dim m_strSQL As String
    ''' <summary>
    ''' Reused for every button VisibleMenu builds, so after a call it points only at the last one;
    ''' the buttons are later found by Name on ts.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    Dim tsbSep As ToolStripSeparator
    '------------recuperando los datos del formulario--------

    Private Sub frmDepartamento_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        '---------- Para darle funcionalidad a la hamburguesa
        ts.Visible = True
        ' Buttons are added on every activation and removed on every deactivation, so only the
        ' active form's buttons sit on the shared ts strip.
        VisibleMenu(True)

        'Para controlar form modal
        If m_blnMostrado Then
            'Para ver si el usuario actual tiene permiso
            If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.DEPARTAMENTO, g_strConexion, dgvDepartamento), ts, tsmRegistro, dgvDepartamento).PermisoSelect Then Me.Close()
        End If
    End Sub

    Private Sub frmDepartamento_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        '---------- Para no mostrar la hamburguesa
        ts.Visible = False
        VisibleMenu(False)
    End Sub

    Private Sub frmDepartamento_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        '------------------------------------------------------
        ts.Visible = False

        Me.Dispose()
        '----------- Para que el form se destruya automaticamente
    End Sub

    Private Sub frmDepartamento_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.WindowState = FormWindowState.Maximized
        With Me.dgvDepartamento
            ' Only the columns defined in the designer are shown, not one per DEPARTAMENTO field.
            .AutoGenerateColumns = False

        End With
        'Para Llenar los Departamentos
        LlenarDepartamento()
    End Sub
    Private Sub LlenarDepartamento()
        'Para llenar el datagrid con los Departamentos
        On Error GoTo L0
        With Me.dgvDepartamento
            ' Rebinds the grid to a fresh dataset ordered by Nom_Dep, which replaces rows removed
            ' locally; DataMember must match the table name passed to f_dsDataSet.
            .DataSource = f_dsDataSet("SELECT * FROM DEPARTAMENTO ORDER BY Nom_Dep", "DEPARTAMENTO", cn, Nothing)
            .DataMember = "DEPARTAMENTO"
            .Refresh()
        End With
' Success also falls through to L0, so f_blnError runs on every call; if the query failed,
' DataSource was never reassigned and the grid keeps its previous contents.
L0:
        Dim strMsgError As String = ""
        If f_blnError(strMsgError) Then
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' With True it appends the Nuevo, Modificar, Eliminar, Refrescar, Imprimir and Cerrar buttons,
    ''' with separators, to ts and wires each Click to the matching menu handler; with False it
    ''' disposes items looked up by Name. On Error Resume Next lets the remaining steps run when a
    ''' lookup returns Nothing.
    ''' </summary>
    Private Sub VisibleMenu(Optional Visible As Boolean = True)
        '-----------------------------------
        On Error Resume Next

        With ts
            If Visible Then
                '--------------- Para el Manejo de la hamburguesa
                tsb = New ToolStripButton
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = My.Resources.Recurso.nuevo24

                AddHandler tsb.Click, New EventHandler(AddressOf Me.tsmNuevo_Click)

                .Items.Add(tsb)
                tsmNuevo.Image = My.Resources.Recurso.nuevo24

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep1"

                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbModificar"
                tsb.Text = "Modificar"
                tsb.Image = My.Resources.Recurso.modificar24

                AddHandler tsb.Click, New EventHandler(AddressOf Me.tsmModificar_Click)

                .Items.Add(tsb)
                tsmModificar.Image = My.Resources.Recurso.modificar24

                tsb = New ToolStripButton
                tsb.Name = "tsbEliminar"
                tsb.Text = "Eliminar"
                tsb.Image = My.Resources.Recurso.eliminar24

                AddHandler tsb.Click, New EventHandler(AddressOf Me.tsmEliminar_Click)

                .Items.Add(tsb)
                tsmEliminar.Image = My.Resources.Recurso.eliminar24

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep3"

                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbRefrescar"
                tsb.Text = "Refrescar"
                tsb.Image = My.Resources.Recurso.refrescar24

                AddHandler tsb.Click, New EventHandler(AddressOf Me.tsmRefrescar_Click)

                .Items.Add(tsb)
                tsmRefrescar.Image = My.Resources.Recurso.refrescar24


                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep4"

                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbImprimir"
                tsb.Text = "Imprimir"
                tsb.Image = My.Resources.Recurso.imprimir24

                AddHandler tsb.Click, New EventHandler(AddressOf Me.tsmImprimir_Click)

                .Items.Add(tsb)
                tsmImprimir.Image = My.Resources.Recurso.imprimir24

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep5"

                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbCerrar"
                tsb.Text = "Cerrar"
                tsb.Image = My.Resources.Recurso.cerrar24

                AddHandler tsb.Click, New EventHandler(AddressOf Me.tsmCerrar_Click)

                .Items.Add(tsb)
                '---------------- Para el Manejo de la hamburguesa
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
                .Items("tsbRefrescar").Dispose()
                .Items("tsbSep5").Dispose()
                .Items("tsbCerrar").Dispose()
            End If
            '------------------

            tsmSalir.Image = My.Resources.Recurso.salir24

        End With
    End Sub

    ''' <summary>
    ''' Closes the form at once if the user may not select departments; setting m_blnMostrado
    ''' afterwards makes later activations repeat this check.
    ''' </summary>
    Private Sub frmDepartamento_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        'Para ver si el usuario actual tiene permiso
        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.DEPARTAMENTO, g_strConexion, dgvDepartamento), ts, tsmRegistro, dgvDepartamento).PermisoSelect Then Me.Close()

        'Para controlar form modal
        m_blnMostrado = True
        Me.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub dgvDepartamento_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDepartamento.RowEnter
        'Para capturar en que fila se hizo ENTER
        m_intRow = e.RowIndex
    End Sub

    ''' <summary>
    ''' Checks run in order: delete permission, a non-empty grid, then a Yes/No prompt whose default
    ''' button is No.
    ''' </summary>
    Private Sub tsmEliminar_Click(sender As Object, e As EventArgs) Handles tsmEliminar.Click
        'Para eliminar un Departamento
        On Error GoTo L0
        If Not f_ActBarraGeneral(f_Permiso("Eliminar", Variables.DEPARTAMENTO, g_strConexion, dgvDepartamento), ts, tsmRegistro, dgvDepartamento).PermisoDelete Then Exit Sub
        If dgvDepartamento.RowCount = 0 Then Exit Sub
        If MsgBox("Desea eliminar el registro seleccionado? ", vbQuestion + vbYesNo + vbDefaultButton2, My.Application.Info.ProductName) = vbNo Then Exit Sub

        ' The delete runs inside the global g_Tran on cn, so DeshacerTransaccion can roll it back
        ' if the command or the commit fails.
        g_Tran = cn.BeginTransaction

        ' Single quotes in the code are doubled so it stays one SQL string literal, e.g. A'B is
        ' sent as 'A''B'.
        f_intSQL("DELETE FROM DEPARTAMENTO WHERE Cod_Dep= '" & dgvDepartamento.Rows.Item(m_intRow).Cells("Cod_Dep").Value.ToString.Replace("'", "''") & "'", cn, g_Tran)
        g_Tran.Commit()
        ' Removes the row from the grid directly instead of querying the database again.
        dgvDepartamento.Rows.RemoveAt(m_intRow)
        'Para ver si el usuario actual tiene permiso
        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.DEPARTAMENTO, g_strConexion, dgvDepartamento), ts, tsmRegistro, dgvDepartamento).PermisoSelect Then Me.Close()

' Success also falls through to L0; rollback runs only when f_blnError reports an error.
L0:
        Dim strMsgError As String = ""
        If f_blnError(strMsgError) Then
            DeshacerTransaccion(g_Tran)
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Checks for an empty grid, then update permission, and checks update permission again after
    ''' the dialog closes, closing the form if it is gone; the grid is not reloaded here.
    ''' </summary>
    Private Sub tsmModificar_Click(sender As Object, e As EventArgs) Handles tsmModificar.Click
        'Para modificar Departamento
        If dgvDepartamento.RowCount = 0 Then Exit Sub
        'Para ver si el usuario actual tiene permiso
        If Not f_ActBarraGeneral(f_Permiso("Actualizar", Variables.DEPARTAMENTO, g_strConexion, dgvDepartamento), ts, tsmRegistro, dgvDepartamento).PermisoUpdate Then Exit Sub

        ' Reads the record again by code from the database instead of from the grid cells, so the
        ' dialog also gets ide_pais, which the grid may not show.
        Dim dt As DataTable = f_dtDataTable("SELECT * FROM departamento WHERE cod_dep= '" & dgvDepartamento.Rows.Item(m_intRow).Cells("cod_dep").Value.ToString.Replace("'", "''") & "'", g_strConexion)

        'Para ubicar el Departamento activo
        With frmDepartamentoRegistro
            ' If the record is no longer found, the fields stay unfilled and g_blnEditando keeps
            ' its previous value, but the dialog still opens.
            If dt.Rows.Count > 0 Then
                .txtCodigo.Text = dt.Rows(0).Item("Cod_Dep").ToString
                ' Locks the code field, since Cod_Dep is the key that identifies the record being
                ' changed.
                ActDes(.txtCodigo, False, Nothing, "Vacio", "Vacio")
                .txtDepartamento.Text = dt.Rows(0).Item("Nom_Dep").ToString
                .txtpais.Text = dt.Rows(0).Item("ide_pais").ToString
                g_blnEditando = True
            End If

            'Mostrar datos
            .ShowDialog()
        End With

        'Para ver si el usuario actual tiene permiso
        If Not f_ActBarraGeneral(f_Permiso("Actualizar", Variables.DEPARTAMENTO, g_strConexion, dgvDepartamento), ts, tsmRegistro, dgvDepartamento).PermisoUpdate Then Me.Close()

    End Sub

    Private Sub tsmNuevo_Click(sender As Object, e As EventArgs) Handles tsmNuevo.Click
        'Para un Departamento Nuevo
        'Para ver si el usuario actual tiene permiso
        If Not f_ActBarraGeneral(f_Permiso("Insertar", Variables.DEPARTAMENTO, g_strConexion, dgvDepartamento), ts, tsmRegistro, dgvDepartamento).PermisoInsert Then Exit Sub
        ' False tells the dialog to treat the entry as a new department.
        g_blnEditando = False
        ' This form does not reload the grid after the dialog closes; Refrescar shows the new row.
        frmDepartamentoRegistro.ShowDialog()
        'Para ver si el usuario actual tiene permiso
        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.DEPARTAMENTO, g_strConexion, dgvDepartamento), ts, tsmRegistro, dgvDepartamento).PermisoSelect Then Me.Close()


    End Sub

    Private Sub tsmImprimir_Click(sender As Object, e As EventArgs) Handles tsmImprimir.Click
        On Error GoTo L0
        'Para Imprimir
        'Para ver si el usuario actual tiene permiso
        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.DEPARTAMENTO, g_strConexion, dgvDepartamento), ts, tsmRegistro, dgvDepartamento).PermisoSelect Then Exit Sub

        With frmReporteNet
            Cursor.Current = Cursors.WaitCursor
            .Text = "Departamentos"
            With .g_Reporte
                ' Loads the report file from a Reportes folder next to the executable; the formula
                ' fields take quoted uppercase string literals, e.g. a name abc becomes 'ABC'.
                .Load(My.Application.Info.DirectoryPath & "\Reportes\departamento.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
                .DataDefinition.FormulaFields("Entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
                .DataDefinition.FormulaFields("Informacion").Text = "'" & UCase(g_strInformacion) & "'"
                ' The report gets every departamento row in no set order, read separately from the
                ' grid's data.
                .SetDataSource(f_dtDataTable("SELECT * FROM  departamento ", g_strConexion))
            End With
            Cursor.Current = Cursors.Arrow
            .ShowDialog()

        End With
' Reached after both success and error, and the method ends either way.
L0:
        Dim strMsgError As String = ""
        If f_blnError(strMsgError) Then

            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Reloads first, then checks select permission again and closes the form if it is gone.
    ''' </summary>
    Private Sub tsmRefrescar_Click(sender As Object, e As EventArgs) Handles tsmRefrescar.Click
        'Para refrescar el datagrid
        LlenarDepartamento()
        'Para ver si el usuario actual tiene permiso
        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.DEPARTAMENTO, g_strConexion, dgvDepartamento), ts, tsmRegistro, dgvDepartamento).PermisoSelect Then Me.Close()

    End Sub

    ''' <summary>
    ''' Has no Handles clause, so the AddHandler in VisibleMenu is its only wiring, through the
    ''' Cerrar toolbar button.
    ''' </summary>
    Private Sub tsmCerrar_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

End Class
