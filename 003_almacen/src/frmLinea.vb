' Lists the rows of the alm_linea table in a grid and drives new, edit, delete, refresh and print
' actions from both menu items and toolbar buttons. On each activation it builds a set of buttons
' on ts wired to the same handlers as the menu items, and removes them by name on deactivation.
' Every action first passes the result of f_Permiso for its right through f_ActBarraGeneral, and
' it stops or closes the form when that right is missing. LlenarLinea stores its query in
' m_strSQL, and printing reuses that query, so the grid load must run first.
Imports System.Windows.Forms
Public Class frmLinea
    ''' <summary>
    ''' Set only at the end of Shown, so Activated repeats the select-right check only after the
    ''' form has been shown once.
    ''' </summary>
    Private m_blnMostrado As Boolean
    ''' <summary>
    ''' Filled by LlenarLinea, which Load calls; printing reuses it so the report lists the same
    ''' rows in nom_linea order.
    ''' </summary>
    Private m_strSQL As String
    ''' <summary>
    ''' Reused for each button built in VisibleMenu; the clicks come through AddHandler, so only the
    ''' last button created stays referenced here.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    Private tsbSep As ToolStripSeparator

    Private Sub frmLinea_Deactivate(sender As Object, e As EventArgs) Handles MyBase.Deactivate
        ' Removes the buttons added on activation, so the next activation does not add a second
        ' set with the same names.
        Call VisibleMenu(False)
    End Sub

    Private Sub frmLinea_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        ' The buttons are rebuilt on every activation; together with Deactivate this keeps exactly
        ' one set on ts.
        ts.Visible = True : VisibleMenu(True)
        If m_blnMostrado = True Then
            With Me
                ' Rights can change while the form is inactive, so the form closes if the select
                ' right is gone.
                If f_ActBarraGeneral(f_Permiso("Seleccionar", mdlVariable.LINEA, g_strConexion, .dgvLinea), ts, .tsmRegistro, .dgvLinea).PermisoSelect = False Then .Close()
            End With
        End If
    End Sub

    Sub LlenarLinea()
        m_strSQL = "SELECT * FROM alm_linea ORDER BY nom_linea"
        ' Execution falls through to L0 on success as well, so f_blnError runs on both paths.
        On Error GoTo L0
        With dgvLinea
            .DataSource = f_dsDataSet(m_strSQL, "alm_linea", cn)
            ' The member name must match the table name given to f_dsDataSet, or the grid binds to
            ' nothing.
            .DataMember = "alm_linea"
            .Refresh()
        End With
L0:
        f_blnError()
    End Sub

    Private Sub frmLinea_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With dgvLinea
            ' Only the designer columns are shown; the handlers read the column named cod_linea,
            ' so that column must exist.
            .AutoGenerateColumns = False
        End With
        Call LlenarLinea()
    End Sub

    Private Sub VisibleMenu(Optional Visible As Boolean = True)
        ' Any failing step is skipped, such as disposing a name that is not found among the items.
        On Error Resume Next
        With ts
            If Visible = True Then
                ' Each button reuses the handler of its matching menu item, so both paths run the
                ' same permission checks; the menu item gets the same image.
                tsb = New ToolStripButton : tsb.Name = "tsbNuevo" : tsb.Text = "Nuevo" : tsb.Image = frmImg.img.Images("nuevo") : AddHandler tsb.Click, AddressOf tsmNuevo_Click : .Items.Add(tsb)
                tsmNuevo.Image = frmImg.img.Images("nuevo")
                tsbSep = New ToolStripSeparator : tsbSep.Name = "tsbSep1" : .Items.Add(tsbSep)
                tsb = New ToolStripButton : tsb.Name = "tsbModificar" : tsb.Text = "Modificar" : tsb.Image = frmImg.img.Images("modificar") : AddHandler tsb.Click, AddressOf tsmModificar_Click : .Items.Add(tsb)
                tsmModificar.Image = frmImg.img.Images("modificar")
                tsb = New ToolStripButton : tsb.Name = "tsbEliminar" : tsb.Text = "Eliminar" : tsb.Image = frmImg.img.Images("eliminar") : AddHandler tsb.Click, AddressOf tsmEliminar_Click : .Items.Add(tsb)
                tsmEliminar.Image = frmImg.img.Images("eliminar")
                tsbSep = New ToolStripSeparator : tsbSep.Name = "tsbSep2" : .Items.Add(tsbSep)
                tsb = New ToolStripButton : tsb.Name = "tsbRefrescar" : tsb.Text = "Refrescar" : tsb.Image = frmImg.img.Images("refrescar") : AddHandler tsb.Click, AddressOf tsmRefrescar_Click : .Items.Add(tsb)
                tsmRefrescar.Image = frmImg.img.Images("refrescar")
                tsbSep = New ToolStripSeparator : tsbSep.Name = "tsbSep3" : .Items.Add(tsbSep)
                tsb = New ToolStripButton : tsb.Name = "tsbImprimir" : tsb.Text = "Imprimir" : tsb.Image = frmImg.img.Images("imprimir") : AddHandler tsb.Click, AddressOf tsmImprimir_Click : .Items.Add(tsb)
                tsmImprimir.Image = frmImg.img.Images("imprimir")
                tsbSep = New ToolStripSeparator : tsbSep.Name = "tsbSep4" : .Items.Add(tsbSep)
                tsb = New ToolStripButton : tsb.Name = "tsbCerrar" : tsb.Text = "Cerrar" : tsb.Image = frmImg.img.Images("cerrar") : AddHandler tsb.Click, AddressOf tsmCerrar_Click : .Items.Add(tsb)
                tsmCerrar.Image = frmImg.img.Images("cerrar")
            Else
                ' Each item is looked up by the name given when it was added and disposed, which
                ' takes it off the strip.
                .Items("tsbNuevo").Dispose() : .Items("tsbSep1").Dispose()
                .Items("tsbModificar").Dispose() : .Items("tsbEliminar").Dispose()
                .Items("tsbSep2").Dispose() : .Items("tsbRefrescar").Dispose()
                .Items("tsbSep3").Dispose() : .Items("tsbImprimir").Dispose()
                .Items("tsbSep4").Dispose() : .Items("tsbCerrar").Dispose()
            End If
            tsmSalir.Image = frmImg.img.Images("salir")
        End With
    End Sub
    Public Sub frmLinea_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        With Me
            ' Runs before the form is maximized; m_blnMostrado is still set even when Close is
            ' requested here.
            If f_ActBarraGeneral(f_Permiso("Seleccionar", mdlVariable.LINEA, g_strConexion, .dgvLinea), ts, .tsmRegistro, .dgvLinea).PermisoSelect = False Then .Close()
            .WindowState = FormWindowState.Maximized
            m_blnMostrado = True
        End With
    End Sub
    Private Sub tsmNuevo_Click(sender As Object, e As EventArgs) Handles tsmNuevo.Click
        With Me
            If f_ActBarraGeneral(f_Permiso("Insertar", mdlVariable.LINEA, g_strConexion, .dgvLinea), ts, .tsmRegistro, .dgvLinea).PermisoInsert = False Then Exit Sub
        End With
        ' g_blnEditando is False here for a new record and True in tsmModificar_Click, and both
        ' are set before frmLineaRegistro opens.
        g_blnEditando = False
        frmLineaRegistro.ShowDialog()

        'Barra de Menu
        With Me
            ' After the dialog the select right is checked again, and the form is disposed if that
            ' right is gone.
            If f_ActBarraGeneral(f_Permiso("Seleccionar", mdlVariable.LINEA, g_strConexion, .dgvLinea), ts, .tsmRegistro, .dgvLinea).PermisoSelect = False Then .Dispose()
        End With
    End Sub

    Private Sub tsmModificar_Click(sender As Object, e As EventArgs) Handles tsmModificar.Click
        ' Set before the permission check, so it stays True even when the method exits early.
        g_blnEditando = True
        On Error GoTo L0
        With Me
            If f_ActBarraGeneral(f_Permiso("actualizar", mdlVariable.LINEA, g_strConexion, .dgvLinea), ts, .tsmRegistro, .dgvLinea).PermisoUpdate = False Then
                Exit Sub
            End If
        End With
        ' Rows whose code is 0 are ignored; if there is no current row the resulting error jumps
        ' to L0.
        If dgvLinea.Item("cod_linea", dgvLinea.CurrentRow.Index).Value = 0 Then Exit Sub

        Dim dt As DataTable
        ' Reads the row again from the database; single quotes are doubled, so code O'1 becomes
        ' the literal 'O''1'.
        dt = f_dtDataTable("SELECT * FROM alm_linea WHERE cod_linea ='" & Replace(Convert.ToString(dgvLinea.Item("cod_linea", dgvLinea.CurrentRow.Index).Value), "'", "''") & "'", g_strConexion)
        With frmLineaRegistro
            If dt.Rows.Count > 0 Then
                Des(.txtCodigo, False)
                .txtCodigo.Text = dt.Rows(0).Item("cod_linea")
                .txtUnidadMedida.Text = dt.Rows(0).Item("nom_linea")
            End If
            ' The table is released before the dialog opens; if no row matched, the dialog still
            ' opens with its fields unchanged.
            dtCerrar(dt)
            .ShowDialog()
        End With

        'BarraMenu
        With Me
            If f_ActBarraGeneral(f_Permiso("Seleccionar", mdlVariable.LINEA, g_strConexion, .dgvLinea), ts, .tsmRegistro, .dgvLinea).PermisoSelect = False Then
                .Dispose()
            End If
        End With
' Reached on success too, after the final permission check.
L0:
        f_blnError()
    End Sub

    Private Sub tsmEliminar_Click(sender As Object, e As EventArgs) Handles tsmEliminar.Click
        On Error GoTo L0
        With Me
            If f_ActBarraGeneral(f_Permiso("delete", mdlVariable.LINEA, g_strConexion, .dgvLinea), ts, .tsmRegistro, .dgvLinea).PermisoDelete = False Then
                Exit Sub
            End If
        End With
        If dgvLinea.Item("cod_linea", dgvLinea.CurrentRow.Index).Value = 0 Then Exit Sub
        If MsgBox("Desea eliminar el registro seleccionado.", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.No Then
            Exit Sub
        End If
        ' Kept in the global g_Transaccion so the error path below can pass it to
        ' DeshacerTransaccion.
        g_Transaccion = cn.BeginTransaction()

        f_intSQL("DELETE FROM alm_linea WHERE cod_linea= '" & Replace(Convert.ToString(dgvLinea.Item("cod_linea", dgvLinea.CurrentRow.Index).Value), "'", "''") & "'", cn, g_Transaccion)
        g_Transaccion.Commit()

        ' The row is removed from the grid locally after the commit instead of reloading the
        ' table.
        dgvLinea.Rows.RemoveAt(dgvLinea.CurrentRow.Index)

        'Barra de Menu
        With Me
            If f_ActBarraGeneral(f_Permiso("Seleccionar", mdlVariable.LINEA, g_strConexion, .dgvLinea), ts, .tsmRegistro, .dgvLinea).PermisoSelect = False Then
                .Close()
                Exit Sub
            End If
        End With
L0:
        ' The transaction is undone only when f_blnError returns True; after a successful commit
        ' this line is still reached.
        If f_blnError() Then
            DeshacerTransaccion(g_Transaccion)
        End If
    End Sub

    Private Sub tsmImprimir_Click(sender As Object, e As EventArgs) Handles tsmImprimir.Click
        With Me
            If f_ActBarraGeneral(f_Permiso("Seleccionar", mdlVariable.LINEA, g_strConexion, .dgvLinea), ts, .tsmRegistro, .dgvLinea).PermisoSelect = False Then .Close() : Exit Sub
        End With
        On Error GoTo L0
        ' The main window stays disabled while the report dialog is open and is enabled again at
        ' L0 on both paths.
        mdisysalmacen.Enabled = False

        With frmReporteNet
            .g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\linea.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
            ' Each value is wrapped in single quotes so the report formula receives it as a text
            ' literal.
            .g_Reporte.DataDefinition.FormulaFields("entidad").Text = "'" & g_strNombreEntidad & "'"
            .g_Reporte.DataDefinition.FormulaFields("informacion").Text = "'" & g_strInformacion & "'"
            .g_Reporte.DataDefinition.FormulaFields("departamento").Text = "'" & g_strNombreDepartamento & "'"
            ' Uses the same query as the grid, so the printed list matches the last load.
            .g_Reporte.SetDataSource(f_dtDataTable(m_strSQL, g_strConexion))
            .Text = "Línea"
            .ShowDialog()
        End With
L0:
        mdisysalmacen.Enabled = True
        f_blnError()
    End Sub

    Private Sub tsmCerrar_Click(sender As Object, e As EventArgs) Handles tsmCerrar.Click
        Close()
    End Sub

    Private Sub frmLinea_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ts.Visible = False
        ' The form is disposed on close, so a later use needs a new instance.
        Dispose()
    End Sub

    Private Sub tsmSalir_Click(sender As Object, e As EventArgs) Handles tsmSalir.Click
        ' Closes the main window rather than this form.
        mdisysalmacen.Close()
    End Sub

    Private Sub tsmRefrescar_Click(sender As Object, e As EventArgs) Handles tsmRefrescar.Click
        With Me
            ' The right is checked before the reload and again after it, and the form is disposed
            ' if the right has been lost.
            If f_ActBarraGeneral(f_Permiso("Seleccionar", mdlVariable.LINEA, g_strConexion, .dgvLinea), ts, .tsmRegistro, .dgvLinea).PermisoSelect = False Then Exit Sub
        End With
        Call LlenarLinea()

        'Barra de Menu
        With Me
            If f_ActBarraGeneral(f_Permiso("Seleccionar", mdlVariable.LINEA, g_strConexion, .dgvLinea), ts, .tsmRegistro, .dgvLinea).PermisoSelect = False Then .Dispose()
        End With
    End Sub

End Class
