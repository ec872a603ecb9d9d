' Shows the rows of con_año_contabilidad in the grid dgvano and lets the user add, edit, delete,
' refresh and print them. Before each action, the form passes the result of SqlS.f_Permiso for the
' areatrabajo group to SqlS.f_ActBarraGeneral, which updates the strip ts and the menu
' tsmRegistro. If the needed right is missing, the form is closed or disposed. Toolbar buttons are
' created on each activation and disposed on deactivation, and they call the same handlers as the
' menu items. Delete and edit use the row index stored by RowEnter, and add and edit open
' frmañotrabajoRegistro modally, with Variables.g_blnEditando selecting the mode.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient
Imports System.Windows.Forms

Public Class frmañotrabajo
    Private m_strSQL As String
    ''' <summary>
    ''' Index of the grid row last entered, set in dgvano_RowEnter. Delete and edit use it to pick
    ''' the record.
    ''' </summary>
    Private m_intRow As Integer
    ''' <summary>
    ''' Becomes True in Shown, so Activated checks permission again only after the first display.
    ''' </summary>
    Private m_blnMostrado As Boolean

    ''' <summary>
    ''' Reused for every button that is created. Clicks are wired with AddHandler rather than
    ''' through WithEvents.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    Private tsbSep As ToolStripSeparator

    ''' <summary>
    ''' With True, this appends the buttons and separators to ts and gives the matching menu items
    ''' their icons. With False, it disposes the items by name. Activated and Deactivate call it so
    ''' that ts carries these buttons only while the form is active.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        ' Any statement that fails is skipped and the next one runs, including a name lookup that
        ' finds no item.
        On Error Resume Next
        With ts
            If Visible = True Then
                tsb = New ToolStripButton
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = My.Resources.Recurso.nuevo24
                ' The button reuses the menu item's handler, so it goes through the same
                ' permission check.
                AddHandler tsb.Click, AddressOf tsmNuevo_Click
                .Items.Add(tsb)
                tsmNuevo.Image = My.Resources.Recurso.nuevo24
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep1"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbModificar"
                tsb.Text = "Modificar"
                tsb.Image = My.Resources.Recurso.modificar24
                AddHandler tsb.Click, AddressOf tsmModificar_Click
                .Items.Add(tsb)
                tsmModificar.Image = My.Resources.Recurso.modificar24

                tsb = New ToolStripButton
                tsb.Name = "tsbEliminar"
                tsb.Text = "Eliminar"
                tsb.Image = My.Resources.Recurso.eliminar24
                AddHandler tsb.Click, AddressOf tsmEliminar_Click
                .Items.Add(tsb)
                tsmEliminar.Image = My.Resources.Recurso.eliminar24

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep3"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbRefrescar"
                tsb.Text = "Refrescar"
                tsb.Image = My.Resources.Recurso.refrescar24
                AddHandler tsb.Click, AddressOf tsmRefrescar_Click
                .Items.Add(tsb)
                tsmRefrescar.Image = My.Resources.Recurso.refrescar24

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep4"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbImprimir"
                tsb.Text = "Imprimir"
                tsb.Image = My.Resources.Recurso.imprimir24
                AddHandler tsb.Click, AddressOf tsmImprimir_Click
                .Items.Add(tsb)
                tsmImprimir.Image = My.Resources.Recurso.imprimir24
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep5"
                .Items.Add(tsbSep)
                '****CERRAR LA FORMA****************************************************************************
                tsb = New ToolStripButton
                tsb.Name = "tsbCerrar"
                tsb.Text = "Cerrar"
                tsb.Image = My.Resources.Recurso.cerrar24
                AddHandler tsb.Click, AddressOf tsmCerrar_Click
                .Items.Add(tsb)
            Else
                ' Each item added above is disposed by its name, so the next activation adds a
                ' fresh set instead of duplicates.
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
            ' Runs in both branches, so the Salir menu item keeps its icon.
            tsmSalir.Image = My.Resources.Recurso.salir24
        End With
    End Sub

    ''' <summary>
    ''' Reloads the grid only when the select right is granted. The second f_ActBarraGeneral call
    ''' checks the bar again against the reloaded grid.
    ''' </summary>
    Sub Refrescar()
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", GRupoSeguridad.areatrabajo, Variables.g_strConexion, dgvano), ts, tsmRegistro, dgvano).PermisoSelect Then
            LLenaraño()
            SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", GRupoSeguridad.areatrabajo, Variables.g_strConexion, dgvano), ts, tsmRegistro, dgvano)
        End If
    End Sub

    Private Sub frmañotrabajo_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ts.Visible = False
        VisibleMenu(False)
    End Sub

    Private Sub frmañotrabajo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        With dgvano
            ' Only the columns defined on the grid are shown. Their data properties must match the
            ' names returned by SELECT *.
            .AutoGenerateColumns = False
        End With
        LLenaraño()
    End Sub

    Private Sub LLenaraño()
        On Error GoTo L0
        With dgvano
            ' The data set's table is named "nom_año", and DataMember on the next line must use
            ' the same name for the grid to bind.
            .DataSource = SqlS.f_dsDataSet("SELECT * FROM con_año_contabilidad ORDER BY ide_año", "nom_año", cn)
            .DataMember = "nom_año"
            .Refresh()
        End With
        Exit Sub
' Errors go to pg.f_blnError. Nothing else happens, so the grid keeps its previous data.
L0:     If pg.f_blnError() Then
        End If
    End Sub

    Private Sub frmañotrabajo_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ts.Visible = True
        ' Rebuilds the buttons that Deactivate disposed.
        VisibleMenu()
        If m_blnMostrado Then
            If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", GRupoSeguridad.areatrabajo, Variables.g_strConexion, dgvano), ts, tsmRegistro, dgvano).PermisoSelect = False Then Me.Close()
        End If
    End Sub

    Private Sub dgvano_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvano.RowEnter
        m_intRow = e.RowIndex
    End Sub

    Private Sub frmañotrabajo_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' If the select right is missing, the form is disposed before it is marked as shown.
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", GRupoSeguridad.areatrabajo, Variables.g_strConexion, dgvano), ts, tsmRegistro, dgvano).PermisoSelect = False Then Me.Dispose()
        m_blnMostrado = True
        Me.WindowState = FormWindowState.Maximized
    End Sub


    Private Sub frmañotrabajo_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ts.Visible = False
        Me.Dispose()
    End Sub

    Private Sub tsmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        ' Without the insert right, the form is disposed and nothing is added.
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Insertar", GRupoSeguridad.areatrabajo, Variables.g_strConexion, dgvano), ts, tsmRegistro, dgvano).PermisoInsert = False Then Me.Dispose() : Exit Sub

        ' False puts frmañotrabajoRegistro in add mode. The edit path sets True.
        Variables.g_blnEditando = False
        Call frmañotrabajoRegistro.ShowDialog()

        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", GRupoSeguridad.areatrabajo, Variables.g_strConexion, dgvano), ts, tsmRegistro, dgvano).PermisoSelect = False Then Me.Dispose()
    End Sub

    Private Sub tsmEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        On Error GoTo L0
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Eliminar", GRupoSeguridad.areatrabajo, Variables.g_strConexion, dgvano), ts, tsmRegistro, dgvano).PermisoDelete = False Then Me.Dispose() : Exit Sub
        ' An empty grid has no row for m_intRow to point at, so the method returns.
        If dgvano.RowCount = 0 Then Exit Sub
        ' DefaultButton2 makes No the default, so pressing Enter does not delete.
        If MsgBox("Desea eliminar el registro seleccionado.", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, My.Application.Info.ProductName) = MsgBoxResult.No Then Exit Sub

        ' The delete runs on cn inside g_Tran. The L0 handler uses the same transaction for the
        ' rollback.
        g_Tran = cn.BeginTransaction
        ' Single quotes in the key are doubled so the value stays inside the SQL literal. For
        ' example, a'b is sent as 'a''b'.
        SqlS.f_intSQL("DELETE FROM con_año_contabilidad WHERE ide_año ='" & Replace(dgvano.Rows(m_intRow).Cells("ide_salario_minimo").Value.ToString, "'", "''") & "'", cn, g_Tran)
        g_Tran.Commit()

        ' The row is removed from the grid, then the table is read again so the grid matches the
        ' database.
        dgvano.Rows.RemoveAt(m_intRow)
        With dgvano
            .DataSource = SqlS.f_dsDataSet("SELECT * FROM con_año_contabilidad ORDER BY ide_año", "nom_año", cn)
            .DataMember = "nom_año"
        End With
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", GRupoSeguridad.areatrabajo, Variables.g_strConexion, dgvano), ts, tsmRegistro, dgvano).PermisoSelect = False Then Me.Dispose()
        Exit Sub
L0:     If pg.f_blnError() Then
            ' When pg.f_blnError returns True, the transaction is undone through
            ' SqlS.DeshacerTransaccion.
            SqlS.DeshacerTransaccion(g_Tran)
        End If
    End Sub

    Private Sub tsmImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmImprimir.Click
        ' This check comes before On Error, so a missing right just returns without going through
        ' L0.
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", GRupoSeguridad.areatrabajo, Variables.g_strConexion, dgvano), ts, tsmRegistro, dgvano).PermisoSelect = False Then Exit Sub
        On Error GoTo L0
        With frmReporteNet
            Cursor.Current = Cursors.WaitCursor
            .Text = "Año de Trabajo"
            With .g_Reporte
                ' The report file is loaded from the Reportes folder under the application
                ' directory.
                .Load(My.Application.Info.DirectoryPath & "\Reportes\año_trabajo.rpt")
                ' The value is wrapped in single quotes so the formula field receives it as a
                ' string literal.
                .DataDefinition.FormulaFields("Entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
                .DataDefinition.FormulaFields("Informacion").Text = "'" & UCase(g_strInformacion) & "'"
                ' The data is read through the connection string g_strConexion, not the open
                ' connection cn.
                .SetDataSource(SqlS.f_dtDataTable("SELECT * FROM  con_año_contabilidad ", g_strConexion))
            End With
            ' The wait cursor covers only the report loading. It is reset before the modal viewer
            ' opens.
            Cursor.Current = Cursors.Arrow
            .ShowDialog()
        End With
        Exit Sub
L0:     If pg.f_blnError() Then
        End If
    End Sub

    Private Sub tsmModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        Dim dt As DataTable

        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Actualizar", GRupoSeguridad.areatrabajo, Variables.g_strConexion, dgvano), ts, tsmRegistro, dgvano).PermisoUpdate = False Then Me.Dispose() : Exit Sub

        If dgvano.RowCount = 0 Then Exit Sub

        ' The key is quoted the same way as in the delete, and the query reads a single row.
        dt = SqlS.f_dtDataTable("SELECT * FROM con_año_contabilidad WHERE ide_año ='" & Replace(dgvano.Rows(m_intRow).Cells("ide_salario_minimo").Value.ToString, "'", "''") & "'", g_strConexion)
        With frmañotrabajoRegistro
            ' If no row matches, the dialog still opens in edit mode and its text boxes are left
            ' unchanged.
            If dt.Rows.Count > 0 Then
                pg.ActDes(.txtCodigo, False)
                .txtCodigo.Text = dt.Rows(0)("ide_año").ToString
                .txtCargo.Text = dt.Rows(0)("nom_año").ToString


            End If
            Variables.g_blnEditando = True
            .ShowDialog()
        End With
        ' The grid is reloaded after the dialog closes so that it shows the saved changes.
        LLenaraño()
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", GRupoSeguridad.areatrabajo, Variables.g_strConexion, dgvano), ts, tsmRegistro, dgvano).PermisoSelect = False Then Me.Dispose()
    End Sub

    ''' <summary>
    ''' This handler has no Handles clause. It runs only through the AddHandler on the toolbar
    ''' button tsbCerrar.
    ''' </summary>
    Private Sub tsmCerrar_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub tsmSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        ' Closes mdisysconfiguracion rather than only this form.
        mdisysconfiguracion.Close()
    End Sub

    Private Sub tsmRefrescar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmRefrescar.Click
        LLenaraño()
        ' The grid is reloaded first. If the select right is now missing, the form closes.
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", GRupoSeguridad.areatrabajo, Variables.g_strConexion, dgvano), ts, tsmRegistro, dgvano).PermisoSelect = False Then Me.Close()
    End Sub

    Private Sub dgvano_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvano.CellContentClick

    End Sub

End Class
