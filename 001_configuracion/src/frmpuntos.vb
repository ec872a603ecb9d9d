' Lists the company points settings from the configuracion table in a grid and edits them through
' the frmpuntosRegistro dialog. Every action first asks SqlS for the user's permission on that
' operation, based on Variables.CARGO, and disposes or closes the form when it is denied. While
' the form is active, its Modify, Refresh, Print and Close buttons are added to the shared
' Variables.ts tool strip, and they are removed by name on deactivation. m_intRow holds the grid
' row that Modify and Delete act on.
Option Explicit On
Imports System.Data.SqlClient

Public Class frmpuntos
    Dim m_strSQL As String
    ''' <summary>
    ''' Index of the last grid row entered. Modify and Delete read it, so it must point at a valid
    ''' row when they run.
    ''' </summary>
    Dim m_intRow As Integer
    ''' <summary>
    ''' Set only after the first Shown event, so Activated skips its permission check during the
    ''' opening of the form.
    ''' </summary>
    Dim m_blnMostrado As Boolean

    Private WithEvents tsb As ToolStripButton
    Private tsbSep As ToolStripSeparator
    ''' <summary>
    ''' With True, it adds separators and buttons, named tsbSep1, tsbModificar, tsbSep3,
    ''' tsbRefrescar, tsbSep4, tsbImprimir, tsbSep5 and tsbCerrar, to the shared strip. With False,
    ''' it disposes items by those names. Each activation adds a fresh set, so Deactivate must
    ''' remove it before the next Activated.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)

        ' Names in the removal list that this method never adds (tsbNuevo, tsbEliminar, tsbSep2,
        ' tsbBuscar) give Nothing from Items(name). The resulting error on Dispose is skipped
        ' here, so the remaining removals still run.
        On Error Resume Next
        With Variables.ts
            If Visible = True Then
                Me.tsbSep = New ToolStripSeparator
                Me.tsbSep.Name = "tsbSep1"
                .Items.Add(tsbSep)
                ' tsb is reused for each button. Its click is wired through AddHandler, and
                ' tsbCerrar relies on this because tsmCerrar_Click has no Handles clause.
                tsb = New ToolStripButton
                tsb.Name = "tsbModificar"
                tsb.Text = "Modificar"
                tsb.Image = My.Resources.Recurso.modificar24
                AddHandler tsb.Click, New System.EventHandler(AddressOf tsmModificar_Click)
                .Items.Add(tsb)
                tsmModificar.Image = My.Resources.Recurso.modificar24
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep3"
                .Items.Add(tsbSep)
                tsb = New ToolStripButton
                tsb.Name = "tsbRefrescar"
                tsb.Text = "Refrescar"
                tsb.Image = My.Resources.Recurso.refrescar24
                AddHandler tsb.Click, New System.EventHandler(AddressOf tsmRefrescar_Click)
                .Items.Add(tsb)
                tsmRefrescar.Image = My.Resources.Recurso.refrescar24
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep4"
                .Items.Add(tsbSep)
                tsb = New ToolStripButton
                tsb.Name = "tsbImprimir"
                tsb.Text = "Imprimir"
                tsb.Image = My.Resources.Recurso.imprimir24
                AddHandler tsb.Click, New System.EventHandler(AddressOf tsmImprimir_Click)
                .Items.Add(tsb)
                tsmImprimir.Image = My.Resources.Recurso.imprimir24
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep5"
                .Items.Add(tsbSep)
                tsb = New ToolStripButton
                tsb.Name = "tsbCerrar"
                tsb.Text = "Cerrar"
                tsb.Image = My.Resources.Recurso.cerrar24
                AddHandler tsb.Click, New System.EventHandler(AddressOf tsmCerrar_Click)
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
                .Items("tsbRefrescar").Dispose()
                .Items("tsbSep5").Dispose()
                .Items("tsbCerrar").Dispose()
            End If
        End With
        tsmSalir.Image = My.Resources.Recurso.salir24

    End Sub

    Public Sub Refrescar()

        ' Reloads the grid only when the user holds the select permission.
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.CARGO, Variables.g_strConexion, Me.dgvsalario), Variables.ts, Me.tsmRegistro, Me.dgvsalario).PermisoSelect = True Then
            LLenarsalario()
            If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.CARGO, Variables.g_strConexion, Me.dgvsalario), Variables.ts, Me.tsmRegistro, Me.dgvsalario).PermisoSelect = False Then
            End If
        End If
    End Sub

    Private Sub frmpuntos_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        Variables.ts.Visible = False
        Call VisibleMenu(False)
    End Sub

    Private Sub frmpuntos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        With Me.dgvsalario
            ' Only the columns defined on the grid are shown, so the nit_gerente column used by
            ' Modify must exist there.
            .AutoGenerateColumns = False
        End With

        LLenarsalario()
    End Sub
    Private Sub LLenarsalario()
        On Error GoTo L0
        With Me.dgvsalario
            ' The dataset table is named nom_entidad, and DataMember must match that name for the
            ' grid to bind.
            .DataSource = SqlS.f_dsDataSet("SELECT * FROM configuracion ORDER BY cod_entidad", "nom_entidad", Variables.cn, Nothing)
            .DataMember = "nom_entidad"
            .Refresh()
        End With
L0:
        Dim strError As String = ""
        If pg.f_blnError(strError) Then Exit Sub

    End Sub

    Private Sub frmpuntos_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Variables.ts.Visible = True
        Call VisibleMenu(True)
        ' The check is skipped on the activation that comes before Shown, because Shown does its
        ' own check.
        If m_blnMostrado Then
            If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.CARGO, Variables.g_strConexion, Me.dgvsalario), Variables.ts, Me.tsmRegistro, Me.dgvsalario).PermisoSelect = False Then
                Me.Close()
                Exit Sub
            End If
        End If
    End Sub

    Private Sub dgvsalario_RowEnter(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvsalario.RowEnter
        ' RowIndex is the row being entered, so m_intRow follows keyboard moves as well as clicks.
        m_intRow = e.RowIndex
    End Sub

    Private Sub frmpuntos_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.CARGO, Variables.g_strConexion, Me.dgvsalario), Variables.ts, Me.tsmRegistro, Me.dgvsalario).PermisoSelect = False Then
            Me.Dispose()
        End If
        ' Set after the check, so later activations run the permission check in Activated.
        m_blnMostrado = True
        Me.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub frmpuntos_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Variables.ts.Visible = False
        Me.Dispose()
    End Sub

    Private Sub tsmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Insertar", Variables.CARGO, Variables.g_strConexion, Me.dgvsalario), Variables.ts, Me.tsmRegistro, Me.dgvsalario).PermisoInsert = False Then
            Me.Dispose()
            Exit Sub
        End If
        ' False tells the shared registration dialog that it is inserting, not editing.
        Variables.g_blnEditando = False
        frmpuntosRegistro.ShowDialog()
        ' Permissions are checked again after the dialog closes, and the form is disposed if
        ' selecting is no longer allowed.
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.CARGO, Variables.g_strConexion, Me.dgvsalario), Variables.ts, Me.tsmRegistro, Me.dgvsalario).PermisoSelect = False Then
            Me.Dispose()
        End If
    End Sub

    Private Sub tsmEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        On Error GoTo L0
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Eliminar", Variables.CARGO, Variables.g_strConexion, Me.dgvsalario), Variables.ts, Me.tsmRegistro, Me.dgvsalario).PermisoDelete = False Then
            Me.Dispose()
            Exit Sub
        End If
        ' An empty grid would leave m_intRow with no row for RemoveAt.
        If Me.dgvsalario.RowCount = 0 Then
            Exit Sub
        End If
        ' DefaultButton2 makes No the default answer, so pressing Enter cancels the delete.
        If MsgBox("Desea eliminar el registro seleccionado.", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, My.Application.Info.ProductName) = MsgBoxResult.No Then Exit Sub

        'se crea el nuevo objeto transaccion en el ámbito del objeto conexión

        Variables.g_Tran = Variables.cn.BeginTransaction
        ' The listed record is the company's points setting in configuracion: deleting it clears it.
        SqlS.f_intSQL("UPDATE configuracion SET aplica_puntos = 'N', base_calculo = 0, puntos = 0 WHERE cod_entidad <> '0'", Variables.cn, Variables.g_Tran)
        Variables.g_Tran.Commit()
        ' The row is dropped from the grid and the grid is then rebuilt from the database, so the
        ' shown data matches the committed update.
        Me.dgvsalario.Rows.RemoveAt(m_intRow)
        LLenarsalario()
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.CARGO, Variables.g_strConexion, Me.dgvsalario), Variables.ts, Me.tsmRegistro, Me.dgvsalario).PermisoSelect = False Then
            Me.Dispose()
        End If
' On an error after BeginTransaction, the open transaction is passed to SqlS.DeshacerTransaccion.
' On success, the commit has already run before this point.
L0:
        Dim strError As String = ""
        If pg.f_blnError(strError) Then
            SqlS.DeshacerTransaccion(Variables.g_Tran)
            Exit Sub
        End If
    End Sub

    Private Sub tsmImprimir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmImprimir.Click
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.CARGO, Variables.g_strConexion, Me.dgvsalario), Variables.ts, Me.tsmRegistro, Me.dgvsalario).PermisoSelect = False Then Exit Sub
        On Error GoTo L0
        With frmReporteNet
            ' The wait cursor covers loading the report and its data, and it is reset before the
            ' viewer opens as a modal dialog.
            Cursor.Current = Cursors.WaitCursor
            .Text = "Configuracion Puntos"
            With .g_Reporte
                ' The report file is read from a Reportes folder under the application's
                ' directory.
                .Load(My.Application.Info.DirectoryPath & "\Reportes\puntos_cliente.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
                ' Each formula value is wrapped in single quotes so the report reads it as a
                ' string literal, for example "abc" becomes 'ABC'.
                .DataDefinition.FormulaFields("Entidad").Text = ("'" & UCase(Variables.g_strNombreEntidad) & "'")
                .DataDefinition.FormulaFields("Informacion").Text = ("'" & UCase(Variables.g_strInformacion) & "'")
                ' The report receives the whole configuracion table, with no filter.
                .SetDataSource(SqlS.f_dtDataTable("SELECT * FROM  configuracion ", Variables.g_strConexion))

            End With
            Cursor.Current = Cursors.Arrow
            .ShowDialog()
        End With
L0:
        Dim strError As String = ""
        If pg.f_blnError(strError) Then Exit Sub
    End Sub

    Private Sub tsmModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Actualizar", Variables.CARGO, Variables.g_strConexion, Me.dgvsalario), Variables.ts, Me.tsmRegistro, Me.dgvsalario).PermisoUpdate = False Then
            Me.Dispose()
            Exit Sub
        End If

        If Me.dgvsalario.RowCount = 0 Then Exit Sub

        Dim l_dtbTable1 As DataTable
        ' Looks up the configuracion row whose aplica_puntos equals the selected grid row's
        ' nit_gerente cell. Single quotes are doubled so the literal stays closed, for example a'b
        ' becomes a''b.
        l_dtbTable1 = SqlS.f_dtDataTable("SELECT * FROM configuracion WHERE aplica_puntos ='" & Me.dgvsalario.Rows(m_intRow).Cells("nit_gerente").Value.ToString.Replace("'", "''") & "'", Variables.g_strConexion)

        With frmpuntosRegistro
            If l_dtbTable1.Rows.Count > 0 Then
                ' "S" checks rbtsi, and any other value checks rbtno.
                If l_dtbTable1.Rows(0).Item("aplica_puntos") = "S" Then
                    .rbtsi.Checked = True
                Else
                    .rbtno.Checked = True
                End If

                ' The dialog is filled only when the lookup returns a row. Otherwise it opens with
                ' whatever its controls already hold.
                .txtCargo.Text = l_dtbTable1.Rows(0).Item("base_calculo").ToString
                .txtnivel.Text = l_dtbTable1.Rows(0).Item("puntos").ToString
            End If
            ' True makes the shared dialog save as an update instead of an insert.
            Variables.g_blnEditando = True
            .ShowDialog()
        End With

        ' Reloads after the dialog, whether or not it saved anything.
        LLenarsalario()
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.CARGO, Variables.g_strConexion, Me.dgvsalario), Variables.ts, Me.tsmRegistro, Me.dgvsalario).PermisoSelect = False Then
            Me.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' It has no Handles clause, so it runs only through the tsbCerrar button that VisibleMenu
    ''' wires up.
    ''' </summary>
    Private Sub tsmCerrar_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub tsmSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        ' Closes the MDI parent, which ends the whole configuration window, not just this form.
        mdisysconfiguracion.Close()
    End Sub

    Private Sub tsmRefrescar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmRefrescar.Click
        LLenarsalario()
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.CARGO, Variables.g_strConexion, Me.dgvsalario), Variables.ts, Me.tsmRegistro, Me.dgvsalario).PermisoSelect = False Then
            Me.Close()
            Exit Sub
        End If
    End Sub

    Private Sub dgvsalario_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvsalario.CellContentClick

    End Sub
End Class
