' Shows the presentacion table in a grid and lets the user add, edit, delete, refresh and print
' its rows, with each action first passing a permission check through SqlS.f_ActBarraGeneral.
' While the form is active it adds its own buttons to the ts strip, and it removes them by name
' when deactivated, so Activated and Deactivate work as a pair. Load fills the grid, and Shown
' makes the first permission check and sets m_blnMostrado, after which Activated repeats that
' check. LlenarPresentacion keeps its query in m_strSQL, and the print action runs that query
' again to feed the report. Add and edit open frmPresentacionRegistro modally and tell it which
' mode to use through the shared g_blnEditando flag.
Imports Almacen.Sys.Win.FGEN300
Public Class frmPresentacion
    ''' <summary>
    ''' Stays False until Shown has run, so the first activation (which comes before Shown) leaves
    ''' the permission check to Shown instead of doing it twice.
    ''' </summary>
    Private m_blnMostrado As Boolean
    ''' <summary>
    ''' Written by LlenarPresentacion and reused by tsmImprimir_Click, so the report is built from
    ''' the same query and ordering as the grid.
    ''' </summary>
    Private m_strSQL As String
    ''' <summary>
    ''' Reassigned for every button VisibleMenu creates, so it only ever holds the last one; clicks
    ''' are wired with AddHandler, not through WithEvents.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    Private tsbSep As ToolStripSeparator

    ''' <summary>
    ''' Takes back the buttons that Activated added, so they exist only while this form is the
    ''' active one.
    ''' </summary>
    Private Sub frmPresentacion_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        VisibleMenu(False)
    End Sub

    Private Sub frmPresentacion_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ts.Visible = True
        VisibleMenu(True)
        If m_blnMostrado Then
            ' On later activations the select permission is checked again, and the form closes if
            ' it has been withdrawn in the meantime.
            If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.PRESENTACION, g_strConexion, dgvPresentacion), ts, tsmRegistro, dgvPresentacion).PermisoSelect Then Me.Close()
        End If
    End Sub

    Sub LlenarPresentacion()
        m_strSQL = "SELECT * FROM presentacion ORDER BY nom_presentacion"
        ' L0 is reached both after a failure and after normal completion, so f_blnError runs every
        ' time; Err.Clear makes sure it sees only errors raised in this method.
        Err.Clear() : On Error GoTo L0
        With dgvPresentacion
            ' The dataset's table is named presentacion, and DataMember selects that same table
            ' for the grid.
            .DataSource = (SqlS.f_dsDataSet(m_strSQL, "presentacion", cn))
            .DataMember = "presentacion"
            .Refresh()
        End With
L0:
        f_blnError()
    End Sub

    Private Sub frmPresentacion_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Configurando el control
        dgvPresentacion.AutoGenerateColumns = False
        'Llenado de los controles
        LlenarPresentacion()
    End Sub


    Private Sub VisibleMenu(Optional Visible As Boolean = True)
        ' When the buttons are being removed, a name that is not on the strip makes Items.Item
        ' return Nothing and Dispose fail, so resuming lets the remaining removals go ahead.
        On Error Resume Next ' Si existe algún error mas abajo, continúa con la siguiente línea.
        With ts 'Barra Menú
            If Visible Then
                'Botón: Nuevo
                tsb = New ToolStripButton
                ' Each Name given here must match a name disposed in the Else branch, or that
                ' button would stay on the strip after deactivation.
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = frmImg.img.Images.Item("nuevo")
                AddHandler tsb.Click, AddressOf Me.tsmNuevo_Click
                .Items.Add(tsb)
                ' The matching menu item gets the same image, so the menu and the toolbar look
                ' alike.
                tsmNuevo.Image = frmImg.img.Images.Item("nuevo")
                'Separador 1
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep1"
                .Items.Add(tsbSep)
                'Botón: Modificar
                tsb = New ToolStripButton
                tsb.Name = "tsbModificar"
                tsb.Text = "Modificar"
                tsb.Image = frmImg.img.Images.Item("modificar")
                AddHandler tsb.Click, AddressOf Me.tsmModificar_Click
                .Items.Add(tsb)
                tsmModificar.Image = frmImg.img.Images.Item("modificar")
                'Botón: Eliminar
                tsb = New ToolStripButton
                tsb.Name = "tsbEliminar"
                tsb.Text = "Eliminar"
                tsb.Image = frmImg.img.Images.Item("eliminar")
                AddHandler tsb.Click, AddressOf Me.tsmEliminar_Click
                .Items.Add(tsb)
                tsmEliminar.Image = frmImg.img.Images.Item("eliminar")
                'Separador 2
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep2"
                .Items.Add(tsbSep)
                'Botón: Refrescar
                tsb = New ToolStripButton
                tsb.Name = "tsbRefrescar"
                tsb.Text = "Refrescar"
                tsb.Image = frmImg.img.Images.Item("refrescar")
                AddHandler tsb.Click, AddressOf Me.tsmRefrescar_Click
                .Items.Add(tsb)
                tsmRefrescar.Image = frmImg.img.Images.Item("refrescar")
                'Separador 3
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep3"
                .Items.Add(tsbSep)
                'Botón: imprimir
                tsb = New ToolStripButton
                tsb.Name = "tsbImprimir"
                tsb.Text = "Imprimir"
                tsb.Image = frmImg.img.Images.Item("imprimir")
                AddHandler tsb.Click, AddressOf Me.tsmImprimir_Click
                .Items.Add(tsb)
                tsmImprimir.Image = frmImg.img.Images.Item("imprimir")
                'Separador 4
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep4"
                .Items.Add(tsbSep)
                'Botón: cerrar
                tsb = New ToolStripButton
                tsb.Name = "tsbCerrar"
                tsb.Text = "Cerrar"
                tsb.Image = frmImg.img.Images.Item("cerrar")
                AddHandler tsb.Click, AddressOf Me.tsmCerrar_Click
                .Items.Add(tsb)
                tsmCerrar.Image = frmImg.img.Images.Item("cerrar")
            Else
                ' Disposing each item removes it from the strip; the order here follows the order
                ' in which the items were added.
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
            ' Runs in both branches, so the Salir item gets its image whether the buttons are
            ' being added or removed.
            tsmSalir.Image = frmImg.img.Images.Item("salir")
        End With
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()


        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Sub frmPresentacion_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Closes the form at once if the user may not select from presentacion; otherwise it
        ' maximizes the form and allows later Activated checks.
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.PRESENTACION, g_strConexion, dgvPresentacion), ts, tsmRegistro, dgvPresentacion).PermisoSelect Then Me.Close()
        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True
    End Sub

    Private Sub tsmNuevo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        ' Stops before the dialog opens when insert permission is missing.
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Insertar", mdlVariable.PRESENTACION, g_strConexion, dgvPresentacion), ts, tsmRegistro, dgvPresentacion).PermisoInsert Then Exit Sub
        'Es nuevo registro
        g_blnEditando = False
        frmPresentacionRegistro.ShowDialog()
        ' After the dialog closes, the select permission is checked again, and the form is
        ' disposed if it has been lost.
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.PRESENTACION, g_strConexion, dgvPresentacion), ts, tsmRegistro, dgvPresentacion).PermisoSelect Then Me.Dispose()
    End Sub

    Private Sub tsmModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        'Variables
        g_blnEditando = True
        Err.Clear() : On Error GoTo L0
        Dim dt As DataTable
        Dim strSQL As String ' the one record's statement; m_strSQL keeps the list's for Imprimir
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("actualizar", mdlVariable.PRESENTACION, g_strConexion, dgvPresentacion), ts, tsmRegistro, dgvPresentacion).PermisoUpdate Then Exit Sub
        ' Rows whose code is "0" are treated as not editable.
        If dgvPresentacion.Item("Cod_Presentacion", dgvPresentacion.CurrentRow.Index).Value = "0" Then Exit Sub
        ' Single quotes in the code are doubled before it goes into the SQL literal; for example a
        ' code of O'1 becomes 'O''1'.
        strSQL = "SELECT * FROM presentacion WHERE cod_presentacion ='" & Replace(Convert.ToString(dgvPresentacion.Item("Cod_Presentacion", dgvPresentacion.CurrentRow.Index).Value), "'", "''") & "'"
        dt = SqlS.f_dtDataTable(strSQL, g_strConexion)
        With frmPresentacionRegistro
            ' If no row matches, the dialog still opens, but its fields are not filled from the
            ' database.
            If dt.Rows.Count > 0 Then
                Des(.txtCodigo, False)
                .txtCodigo.Text = dt.Rows(0)("cod_presentacion")
                .txtPresentacion.Text = dt.Rows(0)("nom_presentacion")
            End If
            ' The table is released before the modal dialog opens, since only the two copied
            ' values are needed.
            dtCerrar(dt)
            .ShowDialog()
        End With
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.PRESENTACION, g_strConexion, dgvPresentacion), ts, tsmRegistro, dgvPresentacion).PermisoSelect Then Me.Dispose()
' Reached on both paths, like L0 in LlenarPresentacion.
L0:
        Call f_blnError()
    End Sub


    Private Sub tsmEliminar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        Err.Clear() : On Error GoTo L0
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("delete", mdlVariable.PRESENTACION, g_strConexion, dgvPresentacion), ts, tsmRegistro, dgvPresentacion).PermisoDelete Then Exit Sub
        ' The same "0" code guard as in editing keeps that row from being deleted.
        If dgvPresentacion.Item("Cod_Presentacion", dgvPresentacion.CurrentRow.Index).Value = "0" Then Exit Sub
        If MsgBox("Desea eliminar el registro seleccionado.", vbQuestion + vbYesNo + vbDefaultButton2, Me.Text) = vbNo Then Exit Sub
        ' The delete runs inside a transaction on cn that is committed straight away; if any step
        ' fails, control jumps to L0, where the transaction is rolled back.
        g_Transaccion = cn.BeginTransaction() : Call SqlS.f_intSQL("DELETE FROM presentacion WHERE cod_presentacion = '" & Replace(Convert.ToString(dgvPresentacion.Item("Cod_Presentacion", dgvPresentacion.CurrentRow.Index).Value), "'", "''") & "'", cn, g_Transaccion) : Call g_Transaccion.Commit()
        ' Only the grid row is removed afterwards, without reloading the list from the database.
        dgvPresentacion.Rows.RemoveAt(dgvPresentacion.CurrentRow.Index)
        'Refrescar Permisos
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.PRESENTACION, g_strConexion, dgvPresentacion), ts, tsmRegistro, dgvPresentacion).PermisoSelect Then Me.Close() : Exit Sub
L0:
        ' Rollback happens only when f_blnError reports an error; a normal run reaches this point
        ' with Err cleared.
        If f_blnError() Then Call SqlS.DeshacerTransaccion(g_Transaccion)
    End Sub

    Private Sub tsmImprimir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmImprimir.Click
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.PRESENTACION, g_strConexion, dgvPresentacion), ts, tsmRegistro, dgvPresentacion).PermisoSelect Then Me.Close() : Exit Sub
        'Seleccionar e ir a la ventana de preparar impresión
        Err.Clear() : On Error GoTo L0 : mdisysalmacen.Enabled = False
        ' The MDI parent was disabled just before this, and L0 re-enables it on both the success
        ' and the failure path.
        With frmReporteNet
            ' The report file is looked up in a Reportes folder under the application's directory.
            .g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\presentacion.rpt")
            ' Each value is wrapped in single quotes so the report formula reads it as a string
            ' literal; for example, ABC becomes 'ABC'.
            .g_Reporte.DataDefinition.FormulaFields.Item("entidad").Text = "'" & g_strNombreEntidad & "'"
            .g_Reporte.DataDefinition.FormulaFields.Item("informacion").Text = "'" & g_strInformacion & "'"
            .g_Reporte.DataDefinition.FormulaFields.Item("departamento").Text = "'" & g_strNombreDepartamento & "'"
            ' The list query runs again here, so the report shows the current database rows rather
            ' than the grid's local copy.
            .g_Reporte.SetDataSource(SqlS.f_dtDataTable(m_strSQL, g_strConexion))
            .Text = "presentaciones"
            .ShowDialog()
        End With
L0: mdisysalmacen.Enabled = True : If f_blnError() Then Exit Sub
    End Sub

    Private Sub tsmCerrar_Click(sender As Object, e As EventArgs) Handles tsmCerrar.Click
        Me.Close()
    End Sub

    Private Sub frmPresentacion_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' Hides the strip that this form's buttons were placed on before the form is disposed.
        ts.Visible = False
        dispose()
    End Sub


    Private Sub tsmSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        ' Closes the MDI parent, not only this form.
        mdisysalmacen.Close()
    End Sub

    Private Sub tsmRefrescar_Click(sender As Object, e As EventArgs) Handles tsmRefrescar.Click
        ' The grid is reloaded only when select permission is granted; otherwise nothing happens.
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.PRESENTACION, g_strConexion, dgvPresentacion), ts, tsmRegistro, dgvPresentacion).PermisoSelect Then LlenarPresentacion() Else Exit Sub
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.PRESENTACION, g_strConexion, dgvPresentacion), ts, tsmRegistro, dgvPresentacion).PermisoSelect Then Me.Dispose()
    End Sub
End Class
