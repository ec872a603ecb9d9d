''' <summary>
''' Lists the income types stored in alm_orden_ingreso_tipo in a grid and lets the user add, edit,
''' delete, refresh and print them. While the form is active, it adds its own buttons to the shared
''' toolbar ts and removes them again on Deactivate. Each action first asks SqlS.f_Permiso and
''' f_ActBarraGeneral for the matching permission and stops when it is denied. New and Modify open
''' frmTipoIngresoRegistro as a dialog, using the global g_blnEditando to mark which mode is meant.
''' The listing query kept in m_strSQL is reused as the report's data source. m_blnMostrado holds
''' back the Activated permission check until Shown has run once.
''' </summary>
Public Class frmTipoIngreso
    ''' <summary>
    ''' Set only at the end of Shown. Activated fires before Shown on first display, so this keeps
    ''' the permission check from running twice at startup.
    ''' </summary>
    Private m_blnMostrado As Boolean
    ''' <summary>
    ''' Set by LlenarTipoIngreso and read again by the print handler, so the report gets the same
    ''' columns and ordering as the grid.
    ''' </summary>
    Private m_strSQL As String
    ''' <summary>
    ''' Reused for each toolbar button that VisibleMenu creates; the buttons are then found again by
    ''' Name, not through this field.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    Private tsbSep As ToolStripSeparator
    ''' <summary>
    ''' Pairs with Activated: removing the buttons here keeps another MDI child from showing this
    ''' form's toolbar entries.
    ''' </summary>
    Private Sub frmTipoIngreso_Deactivate(ByVal sender As System.Object, _
                                        ByVal e As System.EventArgs) Handles Me.Deactivate
        Call VisibleMenu(False)
    End Sub

    ''' <summary>
    ''' Runs on every reactivation, adding the toolbar buttons back and, once the form has been
    ''' shown, checking the select permission again so a revoked permission closes the form.
    ''' </summary>
    Private Sub frmTipoIngreso_Activated(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles Me.Activated
        ts.Visible = True
        Call VisibleMenu()
        If m_blnMostrado = True Then
            If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.TIPO_INGRESO, g_strConexion, dgvTipoIngreso), ts, tsmRegistro, dgvTipoIngreso).PermisoSelect = False Then
                Me.Close()
            End If
        End If
    End Sub
    ''' <summary>
    ''' The CASE columns turn the stored codes into display text ('S'/'N' to Si/No, 'I'/'E' to
    ''' Interno/Externo); any other code shows as NULL.
    ''' </summary>
    Sub LlenarTipoIngreso()
        m_strSQL = "SELECT *, CASE afecta_contabilidad WHEN 'S' THEN 'Si' WHEN 'N' THEN 'No' END AS " & _
        "afecta, CASE interno_externo WHEN 'I' THEN 'Interno' WHEN 'E' THEN 'Externo' END AS Int_Ext FROM alm_orden_ingreso_tipo ORDER BY nom_tipo_ingreso"
        ' Execution reaches L0 after success as well, so f_blnError runs on both paths and the
        ' Exit Sub ends the method either way.
        On Error GoTo L0
        With dgvTipoIngreso
            .DataSource = SqlS.f_dsDataSet(m_strSQL, "alm_orden_ingreso_tipo", cn)
            .DataMember = "alm_orden_ingreso_tipo"
            .Refresh()
        End With
L0:
        If f_blnError() Then Exit Sub
    End Sub

    ''' <summary>
    ''' With AutoGenerateColumns off, only the designer columns appear; the key column is hidden but
    ''' Modify and Delete still read it by name from the current row.
    ''' </summary>
    Private Sub frmTipoIngreso_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With dgvTipoIngreso
            .AutoGenerateColumns = False
            .Columns("cod_tipo_ingreso").Visible = False
        End With
        Call LlenarTipoIngreso()
    End Sub

    ''' <summary>
    ''' True adds ten items in this order: Nuevo, sep1, Modificar, Eliminar, sep2, Refrescar, sep3,
    ''' Imprimir, sep4, Cerrar. False disposes the same names. Any added item needs a matching
    ''' Dispose line, or it stays behind after Deactivate. On Error Resume Next lets a missing image
    ''' or item skip only that one step.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        On Error Resume Next
        With ts
            If Visible = True Then
                'Preparar barra de herramientas
                tsb = New ToolStripButton
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = frmImg.img.Images("nuevo")
                ' Each toolbar button goes to the same handler as its menu item, so both routes
                ' run the same permission checks.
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
                .Items.Add(tsb)
                tsmEliminar.Image = frmImg.img.Images("eliminar")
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
                ' Disposing a ToolStripItem also takes it off its owning strip, so these lines
                ' remove the buttons from ts.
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
            tsmSalir.Image = frmImg.img.Images("salir")
        End With
    End Sub
    ''' <summary>
    ''' This is the first permission check. If select is denied, the form closes before it is
    ''' maximized.
    ''' </summary>
    Sub frmTipoIngreso_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.TIPO_INGRESO, g_strConexion, dgvTipoIngreso), ts, tsmRegistro, dgvTipoIngreso).PermisoSelect = False Then Me.Close()
        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True
    End Sub

    Private Sub tsmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click

        'Control de permisos sobre el datagridview
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Insertar", mdlVariable.TIPO_INGRESO, g_strConexion, dgvTipoIngreso), ts, tsmRegistro, dgvTipoIngreso).PermisoInsert = False Then Exit Sub
        ' False here and True in Modify is how the register dialog is told whether it is adding or
        ' editing.
        g_blnEditando = False
        frmTipoIngresoRegistro.ShowDialog()
        ' Rechecking after the dialog closes refreshes the toolbar state and drops the form if
        ' select permission is gone.
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.TIPO_INGRESO, g_strConexion, dgvTipoIngreso), ts, tsmRegistro, dgvTipoIngreso).PermisoSelect = False Then Me.Dispose()
    End Sub

    Private Sub tsmModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        ' Set before the permission check, so the flag stays True even when the update is denied.
        g_blnEditando = True
        'Validar permisos
        On Error GoTo L0
        Dim dt As DataTable
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("actualizar", mdlVariable.TIPO_INGRESO, g_strConexion, dgvTipoIngreso), ts, tsmRegistro, dgvTipoIngreso).PermisoUpdate = False Then
            Exit Sub
        End If

        'Se inicializan las variables con la informacion seleccionada
        dt = SqlS.f_dtDataTable("SELECT * FROM alm_orden_ingreso_tipo " & _
                             "WHERE cod_tipo_ingreso ='" & CLng(dgvTipoIngreso.Item("cod_tipo_ingreso", dgvTipoIngreso.CurrentRow.Index).Value) & "'", g_strConexion)
        With frmTipoIngresoRegistro
            If dt.Rows.Count > 0 Then
                .g_lngCodTipoIngreso = dt.Rows(0)("cod_tipo_ingreso")
                .txtTipoIngreso.Text = dt.Rows(0)("nom_tipo_ingreso")
                ' These built-in type names get a locked name box through Des; every other name is
                ' editable through Act. The list is not the same as the one Delete protects: "Por
                ' Prestacion de Servicios" and "Por compras" appear only here, and "Por remision"
                ' only there.
                If dt.Rows(0)("nom_tipo_ingreso") = "Por Orden de Compra" Or dt.Rows(0)("nom_tipo_ingreso") = "Compras por Caja Menor" _
                    Or dt.Rows(0)("nom_tipo_ingreso") = "Por Prestacion de Servicios" Or dt.Rows(0)("nom_tipo_ingreso") = "Mercancia Fabricada por la Empresa" _
                    Or dt.Rows(0)("nom_tipo_ingreso") = "Por compras" Or dt.Rows(0)("nom_tipo_ingreso") = "<Inventario Inicial>" _
                    Or dt.Rows(0)("nom_tipo_ingreso") = "ANULACION DE REMISION" Or dt.Rows(0)("nom_tipo_ingreso") = "ANULACION DE FACTURA DE ARTICULOS A CREDITO" _
                    Or dt.Rows(0)("nom_tipo_ingreso") = "ANULACION DE FACTURA DE ARTICULOS A CONTADO" Or dt.Rows(0)("nom_tipo_ingreso") = "ANULACION DE FACTURA DE SERVICIOS A CREDITO" _
                    Or dt.Rows(0)("nom_tipo_ingreso") = "ANULACION DE FACTURA DE SERVICIOS A CONTADO" Then
                    Des(.txtTipoIngreso, False)
                Else : Act(.txtTipoIngreso, True)
                End If

                ' Any value other than 'I' selects Externo, and below, any value other than 'S'
                ' selects No.
                If dt.Rows(0)("interno_externo") = "I" Then
                    .rbtInterno.Checked = True
                Else
                    .rbtExterno.Checked = True
                End If
                If dt.Rows(0)("afecta_contabilidad") = "S" Then
                    .rbtSi.Checked = True
                Else : .rbtNo.Checked = True
                End If
            End If
            ' The table is closed before the dialog opens. If no row matched, the dialog still
            ' opens without the fields loaded here.
            pg.dtCerrar(dt)
            .ShowDialog()
        End With

        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.TIPO_INGRESO, g_strConexion, dgvTipoIngreso), ts, tsmRegistro, dgvTipoIngreso).PermisoSelect = False Then
            Me.Dispose()
        End If
        Exit Sub
' The error handler sits after Exit Sub, so it runs only when an error jumped here.
L0:
        If f_blnError() Then Exit Sub
    End Sub

    Private Sub tsmEliminar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click

        'Eliminar registro
        On Error GoTo L0
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("delete", mdlVariable.TIPO_INGRESO, g_strConexion, dgvTipoIngreso), ts, tsmRegistro, dgvTipoIngreso).PermisoDelete = False Then
            Exit Sub
        End If
        ' A key of 0 and the named built-in types can't be deleted, and these checks exit before
        ' any prompt. The names must match exactly, including case.
        If dgvTipoIngreso.Item("cod_tipo_ingreso", dgvTipoIngreso.CurrentRow.Index).Value = 0 Then Exit Sub
        If dgvTipoIngreso.Item("Nom_Tipo_Ingreso", dgvTipoIngreso.CurrentRow.Index).Value = "Por Orden de Compra" Then Exit Sub
        If dgvTipoIngreso.Item("Nom_Tipo_Ingreso", dgvTipoIngreso.CurrentRow.Index).Value = "Por remision" Then Exit Sub
        If dgvTipoIngreso.Item("Nom_Tipo_Ingreso", dgvTipoIngreso.CurrentRow.Index).Value = "Compras por Caja Menor" Then Exit Sub
        If dgvTipoIngreso.Item("Nom_Tipo_Ingreso", dgvTipoIngreso.CurrentRow.Index).Value = "<Inventario Inicial>" Then Exit Sub
        If dgvTipoIngreso.Item("Nom_Tipo_Ingreso", dgvTipoIngreso.CurrentRow.Index).Value = "Mercancia Fabricada por la Empresa" Then Exit Sub
        If dgvTipoIngreso.Item("Nom_Tipo_Ingreso", dgvTipoIngreso.CurrentRow.Index).Value = "ANULACION DE REMISION" Then Exit Sub
        If dgvTipoIngreso.Item("Nom_Tipo_Ingreso", dgvTipoIngreso.CurrentRow.Index).Value = "ANULACION DE FACTURA DE ARTICULOS A CREDITO" Then Exit Sub
        If dgvTipoIngreso.Item("Nom_Tipo_Ingreso", dgvTipoIngreso.CurrentRow.Index).Value = "ANULACION DE FACTURA DE ARTICULOS A CONTADO" Then Exit Sub
        If dgvTipoIngreso.Item("Nom_Tipo_Ingreso", dgvTipoIngreso.CurrentRow.Index).Value = "ANULACION DE FACTURA DE SERVICIOS A CONTADO" Then Exit Sub
        If dgvTipoIngreso.Item("Nom_Tipo_Ingreso", dgvTipoIngreso.CurrentRow.Index).Value = "ANULACION DE FACTURA DE SERVICIOS A CREDITO" Then Exit Sub
        ' vbDefaultButton2 makes No the default answer, so pressing Enter cancels.
        If MsgBox("Desea eliminar el registro seleccionado.", vbYesNo + vbQuestion + vbDefaultButton2, Me.Text) = vbNo Then Exit Sub
        ' The delete runs inside a transaction on the shared connection cn. After the commit, the
        ' grid row is removed directly rather than reloading the list.
        g_Transaccion = cn.BeginTransaction

        SqlS.f_intSQL("DELETE FROM alm_orden_ingreso_tipo WHERE cod_tipo_ingreso = '" & CLng(dgvTipoIngreso.Item("cod_tipo_ingreso", dgvTipoIngreso.CurrentRow.Index).Value) & "'", cn, g_Transaccion)

        g_Transaccion.Commit()
        dgvTipoIngreso.Rows.RemoveAt(dgvTipoIngreso.CurrentRow.Index)
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.TIPO_INGRESO, g_strConexion, dgvTipoIngreso), ts, tsmRegistro, dgvTipoIngreso).PermisoSelect = False Then
            Me.Close()
        End If
        Exit Sub
L0:
        ' When f_blnError reports an error, the open transaction is rolled back through
        ' DeshacerTransaccion.
        If f_blnError() Then SqlS.DeshacerTransaccion(g_Transaccion)
    End Sub

    Private Sub tsmImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmImprimir.Click
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.TIPO_INGRESO, g_strConexion, dgvTipoIngreso), ts, tsmRegistro, dgvTipoIngreso).PermisoSelect = False Then
            Me.Close()
        Else
            On Error GoTo L0
            ' The main window is disabled while the report dialog is open; L0 is reached on both
            ' success and error, so it is always enabled again.
            mdisysalmacen.Enabled = False
            With frmReporteNet
                ' The formula values are wrapped in single quotes so the report treats them as
                ' string literals, e.g. a name N becomes 'N'.
                .g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\orden_ingreso_tipo.rpt")
                .g_Reporte.DataDefinition.FormulaFields("entidad").Text = "'" & g_strNombreEntidad & "'"
                .g_Reporte.DataDefinition.FormulaFields("informacion").Text = "'" & g_strInformacion & "'"
                .g_Reporte.DataDefinition.FormulaFields("departamento").Text = "'" & g_strNombreDepartamento & "'"
                ' Running m_strSQL again gives the report the afecta and Int_Ext display columns
                ' along with the raw fields.
                .g_Reporte.SetDataSource(SqlS.f_dtDataTable(m_strSQL, g_strConexion))
                .Text = Me.Text
                .ShowDialog()
            End With

L0:
            mdisysalmacen.Enabled = True
            If f_blnError() Then Exit Sub
        End If
    End Sub

    Private Sub tsmCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmCerrar.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Hides the shared toolbar, since this form no longer uses it.
    ''' </summary>
    Private Sub frmTipoIngreso_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ts.Visible = False
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Closes the main MDI window, not just this form.
    ''' </summary>
    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        mdisysalmacen.Close()
    End Sub

    ''' <summary>
    ''' Checks select permission before reloading and again afterwards; a denial after the reload
    ''' disposes the form.
    ''' </summary>
    Private Sub tsmRefrescar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmRefrescar.Click
        'control permisos 
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.TIPO_INGRESO, g_strConexion, dgvTipoIngreso), ts, tsmRegistro, dgvTipoIngreso).PermisoSelect = False Then Exit Sub

        Call LlenarTipoIngreso()
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.TIPO_INGRESO, g_strConexion, dgvTipoIngreso), ts, tsmRegistro, dgvTipoIngreso).PermisoSelect = False Then Me.Dispose()
    End Sub

    Private Sub dgvTipoIngreso_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvTipoIngreso.CellContentClick

    End Sub
End Class
