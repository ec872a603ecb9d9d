''' <summary>
''' Shows the outgoing-order types stored in alm_orden_egreso_tipo in a grid and lets the user add,
''' edit, delete, refresh and print them. Each of those actions first asks SqlS for a permission
''' object for TIPO_EGRESO and stops when the flag it checks is False. While the form is active it
''' adds its own buttons to the shared ts tool strip, and it disposes them when it loses focus, so
''' the strip follows whichever form is active. Adding and editing go through the
''' frmTipoEgresoRegistro dialog, which Modificar fills before showing it; deletes run inside a
''' transaction on cn. The query text that LlenarTipoEgreso stores in m_strSQL is reused by the
''' print action, so the report lists the same rows in the same order as the grid.
''' </summary>
Public Class frmTipoEgreso
    ''' <summary>
    ''' Set only at the end of the Shown handler, so Activated repeats the permission check only on
    ''' later activations and leaves the first check to Shown.
    ''' </summary>
    Private m_blnMostrado As Boolean
    ''' <summary>
    ''' Filled by LlenarTipoEgreso and read again by tsmImprimir_Click, which sends the same query
    ''' to the report.
    ''' </summary>
    Private m_strSQL As String
    ''' <summary>
    ''' Reused for every toolbar button that VisibleMenu creates, so it ends up holding only the
    ''' last one (Cerrar); each button's Click is wired with AddHandler, not through this field.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    Private tsbSep As ToolStripSeparator

    ''' <summary>
    ''' Removes this form's buttons so another active form does not find them on the shared strip.
    ''' </summary>
    Private Sub frmTipoEgreso_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        VisibleMenu(False)
    End Sub

    ''' <summary>
    ''' Each activation builds a new set of buttons, and the matching Deactivate disposes them, so
    ''' the two events must stay paired to keep buttons from piling up.
    ''' </summary>
    Private Sub frmTipoEgreso_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ts.Visible = True
        VisibleMenu(True)
        If m_blnMostrado = True Then
            ' When the returned object reports no select permission, the form closes itself on
            ' reactivation.
            If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.TIPO_EGRESO, g_strConexion, dgvTipoEgreso), ts, tsmRegistro, dgvTipoEgreso).PermisoSelect = False Then
                Me.Close()
            End If
        End If
    End Sub
    ''' <summary>
    ''' The CASE expressions turn the one-letter flags into display text: 'S'/'N' become Si/No and
    ''' 'I'/'E' become Interno/Externo; any other stored value yields NULL in the display column.
    ''' </summary>
    Public Sub LlenarTipoEgreso()
        m_strSQL = "SELECT *, CASE afecta_contabilidad WHEN 'S' THEN 'Si' WHEN 'N' THEN 'No' END AS afecta, CASE interno_externo WHEN 'I' THEN 'Interno' WHEN 'E' THEN 'Externo' END AS Int_Ext FROM alm_orden_egreso_tipo ORDER BY nom_tipo_egreso"
        On Error GoTo L0
        With dgvTipoEgreso
            ' DataMember has to match the table name passed to f_dsDataSet, or the grid shows no
            ' rows.
            .DataSource = SqlS.f_dsDataSet(m_strSQL, "alm_orden_egreso_tipo", cn, Nothing)
            .DataMember = "alm_orden_egreso_tipo"
            .Refresh()
        End With
' Reached both after a jump from a failed step and by falling through on success, so
' f_blnError("") runs either way.
L0:
        f_blnError("")
    End Sub
    Private Sub frmTipoEgreso_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        With dgvTipoEgreso
            ' With auto-generation off, only the designer's columns appear; the key column is
            ' hidden but kept because Modificar and Eliminar read cod_tipo_egreso from the current
            ' row.
            .AutoGenerateColumns = False
            .Columns("cod_tipo_egreso").Visible = False
        End With
        LlenarTipoEgreso()
    End Sub

    ''' <summary>
    ''' Builds five buttons and four separators in the order Nuevo | Modificar, Eliminar | Refrescar
    ''' | Imprimir | Cerrar, and in the False branch disposes them by the same names. Under Resume
    ''' Next a step that fails is skipped and the next one runs.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        On Error Resume Next
        With ts
            If Visible = True Then
                tsb = New ToolStripButton
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = frmImg.img.Images("nuevo")
                ' Toolbar buttons call the same handlers as the menu items, so both routes go
                ' through the same permission checks.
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
                .Items.Add(tsb) : tsmEliminar.Image = frmImg.img.Images("eliminar")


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

                ' Items are looked up by the names set above; renaming one side without the other
                ' leaves that button on the strip.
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
            ' Runs in both branches, so the Salir menu icon is set whether the buttons are added
            ' or removed.
            tsmSalir.Image = frmImg.img.Images("salir")
        End With
    End Sub
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public Sub frmTipoEgreso_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Checked once when the form first appears; the flag set below then passes later checks to
        ' Activated.
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.TIPO_EGRESO, g_strConexion, dgvTipoEgreso), ts, tsmRegistro, dgvTipoEgreso).PermisoSelect = False Then
            Me.Close()
        End If
        WindowState = FormWindowState.Maximized
        m_blnMostrado = True
    End Sub
    ''' <summary>
    ''' Clears g_blnEditando before opening the registration dialog, while Modificar sets it to
    ''' True, so both flows share one dialog.
    ''' </summary>
    Private Sub tsmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        Dim objPermiso As clsPermiso
        objPermiso = SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Insertar", mdlVariable.TIPO_EGRESO, g_strConexion, dgvTipoEgreso), ts, tsmRegistro, dgvTipoEgreso)
        If objPermiso.PermisoInsert = False Then Exit Sub

        g_blnEditando = False
        frmTipoEgresoRegistro.ShowDialog()
        ' Permissions are read again after the dialog closes; without select permission the form
        ' is disposed.
        objPermiso = SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.TIPO_EGRESO, g_strConexion, dgvTipoEgreso), ts, tsmRegistro, dgvTipoEgreso)
        If objPermiso.PermisoSelect = False Then Me.Dispose()
    End Sub
    Private Sub tsmModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        ' Reads the chosen record again from the database by its key instead of using the grid
        ' values, then copies it into the dialog's controls.
        g_blnEditando = True
        'Paso permisos a las opciones del menu
        On Error GoTo L0
        Dim objPermiso As clsPermiso
        Dim dt As DataTable
        objPermiso = SqlS.f_ActBarraGeneral(SqlS.f_Permiso("actualizar", mdlVariable.TIPO_EGRESO, g_strConexion, dgvTipoEgreso), ts, tsmRegistro, dgvTipoEgreso)
        If objPermiso.PermisoSelect = False Then Exit Sub
        ' Replace doubles single quotes so the key stays inside the SQL literal; for example a key
        ' written as 1'2 is sent as '1''2'.
        dt = SqlS.f_dtDataTable("SELECT * FROM alm_orden_egreso_tipo WHERE cod_tipo_egreso ='" & Replace(Convert.ToString(dgvTipoEgreso.Item("cod_tipo_egreso", dgvTipoEgreso.CurrentRow.Index).Value), "'", "''") & "'", g_strConexion)
        With frmTipoEgresoRegistro
            If dt.Rows.Count > 0 Then
                .g_lngCodTipoEgreso = CLng(dt.Rows(0).Item("cod_tipo_egreso")) 'usado en el form de registro
                .txtTipoEgreso.Text = dt.Rows(0).Item("nom_tipo_egreso")

                ' A record whose name is one of these built-in types has its name box passed to
                ' Des; any other name goes to Act.
                If dt.Rows(0).Item("nom_tipo_egreso") = "REMISION" Or _
                dt.Rows(0).Item("nom_tipo_egreso") = "Orden de Egreso" Or dt.Rows(0).Item("nom_tipo_egreso") = "Orden de Produccion" Or dt.Rows(0).Item("nom_tipo_egreso") = "CORRECCION EN INVENTARIOS" Or dt.Rows(0).Item("nom_tipo_egreso") = "FACTURACION ARTICULOS CREDITO" Or dt.Rows(0).Item("nom_tipo_egreso") = "FACTURACION ARTICULOS CONTADO" Or dt.Rows(0).Item("nom_tipo_egreso") = "FACTURACION SERVICIOS CREDITO" Or dt.Rows(0).Item("nom_tipo_egreso") = "FACTURACION ELECTRONICA" Or dt.Rows(0).Item("nom_tipo_egreso") = "FACTURACION ELECTRONICA POS" Or dt.Rows(0).Item("nom_tipo_egreso") = "FACTURACION ELECTRONICA CREDITO" Or dt.Rows(0).Item("nom_tipo_egreso") = "FACTURACION ELECTRONICA POS CREDITO" Or dt.Rows(0).Item("nom_tipo_egreso") = "FACTURACION BIENES" Or dt.Rows(0).Item("nom_tipo_egreso") = "FACTURACION SERVICIOS CONTADO" Then
                    Des(.txtTipoEgreso, False)
                Else
                    Act(.txtTipoEgreso, True)
                End If

                ' Any value other than 'I' selects Externo, and further down any value other than
                ' 'S' selects No.
                If dt.Rows(0).Item("interno_externo") = "I" Then
                    .rbtInterno.Checked = True
                Else
                    .rbtExterno.Checked = True
                End If

                If dt.Rows(0).Item("afecta_contabilidad") = "S" Then
                    .rbtSi.Checked = True
                Else
                    .rbtNo.Checked = True
                End If
            End If
            ' The table is released before the dialog opens, after all the values have been copied
            ' out.
            dtCerrar(dt)

            .ShowDialog()
        End With
        objPermiso = SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.TIPO_EGRESO, g_strConexion, dgvTipoEgreso), ts, tsmRegistro, dgvTipoEgreso)
        If objPermiso.PermisoSelect = False Then Me.Dispose()
' Reached both on success and on error, so f_blnError("") always ends this method.
L0:
        f_blnError("")
    End Sub
    Private Sub tsmEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        On Error GoTo L0
        Dim objPermiso As clsPermiso
        objPermiso = SqlS.f_ActBarraGeneral(SqlS.f_Permiso("delete", mdlVariable.TIPO_EGRESO, g_strConexion, dgvTipoEgreso), ts, tsmRegistro, dgvTipoEgreso)
        ' Records whose names match the built-in types checked below leave without a message
        ' before the confirmation prompt.
        If objPermiso.PermisoSelect = False Then Exit Sub

        If dgvTipoEgreso.Item("Nom_Tipo_Egreso", dgvTipoEgreso.CurrentRow.Index).Value = "REMISION" Then
            Exit Sub
        End If
        If dgvTipoEgreso.Item("Nom_Tipo_Egreso", dgvTipoEgreso.CurrentRow.Index).Value = "Orden de Egreso" Then
            Exit Sub
        End If
        If dgvTipoEgreso.Item("Nom_Tipo_Egreso", dgvTipoEgreso.CurrentRow.Index).Value = "Orden de Produccion" Then
            Exit Sub
        End If
        If dgvTipoEgreso.Item("Nom_Tipo_Egreso", dgvTipoEgreso.CurrentRow.Index).Value = "CORRECCION EN INVENTARIOS" Then
            Exit Sub
        End If

        If dgvTipoEgreso.Item("Nom_Tipo_Egreso", dgvTipoEgreso.CurrentRow.Index).Value = "FACTURACION ELECTRONICA" Then
            Exit Sub
        End If
        If dgvTipoEgreso.Item("Nom_Tipo_Egreso", dgvTipoEgreso.CurrentRow.Index).Value = "FACTURACION ELECTRONICA POS" Then
            Exit Sub
        End If
        If dgvTipoEgreso.Item("Nom_Tipo_Egreso", dgvTipoEgreso.CurrentRow.Index).Value = "FACTURACION ELECTRONICA CREDITO" Then
            Exit Sub
        End If
        If dgvTipoEgreso.Item("Nom_Tipo_Egreso", dgvTipoEgreso.CurrentRow.Index).Value = "FACTURACION ELECTRONICA POS CREDITO" Then
            Exit Sub
        End If

        If dgvTipoEgreso.Item("Nom_Tipo_Egreso", dgvTipoEgreso.CurrentRow.Index).Value = "FACTURACION BIENES" Then
            Exit Sub
        End If
        ' vbDefaultButton2 makes No the default, so pressing Enter cancels the delete.
        If MsgBox("Desea eliminar el registro seleccionado.", vbYesNo + vbQuestion + vbDefaultButton2, Text) = vbNo Then Exit Sub

        ' The DELETE and the commit share g_Transaccion; when an error jumps to L0 and f_blnError
        ' reports it, DeshacerTransaccion is given the same transaction.
        g_Transaccion = cn.BeginTransaction

        SqlS.f_intSQL("DELETE FROM alm_orden_egreso_tipo WHERE cod_tipo_egreso = '" & Replace(Convert.ToString(dgvTipoEgreso.Item("cod_tipo_egreso", dgvTipoEgreso.CurrentRow.Index).Value), "'", "''") & "'", cn, g_Transaccion)
        g_Transaccion.Commit()
        ' The row is removed from the grid directly after the commit instead of reloading the
        ' whole list.
        dgvTipoEgreso.Rows.RemoveAt(dgvTipoEgreso.CurrentRow.Index)

        objPermiso = SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.TIPO_EGRESO, g_strConexion, dgvTipoEgreso), ts, tsmRegistro, dgvTipoEgreso)
        If objPermiso.PermisoSelect = False Then Me.Close() : Exit Sub
L0:
        If f_blnError("") = True Then
            SqlS.DeshacerTransaccion(g_Transaccion)
        End If
    End Sub
    ''' <summary>
    ''' Disables the MDI main window while the report dialog is open; L0 enables it again whether
    ''' printing succeeds or fails.
    ''' </summary>
    Private Sub tsmImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmImprimir.Click
        Dim objPermiso As clsPermiso
        objPermiso = SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.TIPO_EGRESO, g_strConexion, dgvTipoEgreso), ts, tsmRegistro, dgvTipoEgreso)
        If objPermiso.PermisoSelect = False Then Me.Close() : Exit Sub
        On Error GoTo L0
        mdisysalmacen.Enabled = False
        With frmReporteNet
            ' The report file is looked for in a Reportes folder next to the executable.
            .g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\orden_egreso_tipo.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
            ' Each value is wrapped in single quotes so the report formula receives it as a string
            ' literal.
            .g_Reporte.DataDefinition.FormulaFields("entidad").Text = "'" & g_strNombreEntidad & "'"
            .g_Reporte.DataDefinition.FormulaFields("informacion").Text = "'" & g_strInformacion & "'"
            .g_Reporte.DataDefinition.FormulaFields("departamento").Text = "'" & g_strNombreDepartamento & "'"
            ' Uses the query left in m_strSQL by the last LlenarTipoEgreso call.
            .g_Reporte.SetDataSource(SqlS.f_dtDataTable(m_strSQL, g_strConexion))
            .Text = "Tipos de egreso"
            .ShowDialog()
        End With
L0:
        mdisysalmacen.Enabled = True
        f_blnError("")
    End Sub
    Private Sub tsmCerrar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmCerrar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Hides the shared strip once this form has closed.
    ''' </summary>
    Private Sub frmTipoEgreso_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ts.Visible = False
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Closes the MDI parent, not just this form.
    ''' </summary>
    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        mdisysalmacen.Close()
    End Sub
    Private Sub tsmRefrescar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmRefrescar.Click
        Dim objPermiso As clsPermiso
        objPermiso = SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.TIPO_EGRESO, g_strConexion, dgvTipoEgreso), ts, tsmRegistro, dgvTipoEgreso)
        If objPermiso.PermisoInsert = False Then Exit Sub
        ' Reloads the grid from the database, then reads the permissions again and disposes the
        ' form if select permission is missing.
        LlenarTipoEgreso()
        objPermiso = SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.TIPO_EGRESO, g_strConexion, dgvTipoEgreso), ts, tsmRegistro, dgvTipoEgreso)
        If objPermiso.PermisoSelect = False Then Me.Dispose()
    End Sub

    Private Sub dgvTipoEgreso_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvTipoEgreso.CellContentClick

    End Sub

End Class
