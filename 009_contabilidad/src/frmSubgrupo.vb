' Maintains NIIF concepts grouped under types. The top grid lists con_tipo_niif rows. Entering a
' group row fills the concept grid from con_concepto_niif, and entering a concept row fills the
' account grid from con_concepto_cuenta_niif. The field tipo keeps the group code of the last
' loaded concept list, and the edit, delete and account queries filter on it, so concepts must be
' loaded before those actions run. Nuevo and Modificar open frmSubgrupoRegistro as a dialog,
' Eliminar deletes a concept and its accounts in one transaction, and Imprimir fills a Crystal
' report. Toolbar buttons are added to the strip ts on activation and removed on deactivation.
Imports SySObjects.SQLServer
Imports System.Data.SqlClient
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Public Class frmSubgrupo

    ''' <summary>
    ''' Query text used by LlenarGrupo to bind the group grid.
    ''' </summary>
    Private m_strSQL As String

    ''' <summary>
    ''' Set in the Shown handler, so the Activated handler re-checks permissions only after the form
    ''' has been shown once.
    ''' </summary>
    Private m_blnMostrado As Boolean

    Private m_intRow As Integer

    ''' <summary>
    ''' Group code of the concepts now in dgvSubgrupo. LlenarSubgrupo resets it to empty and sets it
    ''' only when at least one concept row is loaded, so it stays empty for a group with no
    ''' concepts.
    ''' </summary>
    Dim tipo As String

    ''' <summary>
    ''' Holds only the most recently created toolbar button, because VisibleMenu reassigns it for
    ''' each button. Clicks are wired with AddHandler, not through this field.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton

    Private tsbSep As ToolStripSeparator
#Region " Formularios "

    Private Sub tsmModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmModificar.Click

        ' Stops without opening the dialog when update permission is not granted for the current
        ' grids.
        If f_ActBarraGeneral(f_Permiso("Actualizar", mdlVariable.PLAN_CONTABLE, g_strConexion, Me.dgvGrupo, Me.dgvSubgrupo), ts, Me.tsmRegistro, Me.dgvSubgrupo).PermisoUpdate = False Then Exit Sub

        ' Set True here and False in tsmNuevo_Click before the same registration dialog opens,
        ' which marks which of the two paths opened it.
        g_blnEditando = True

        'Se muestra el R.E
        With frmSubgrupoRegistro

            Dim dt As DataTable
            ' Reloads the full concept row by its code plus the current group code in tipo.
            ' Rows(0) below assumes this query returns at least one row.
            dt = f_dtDataTable("SELECT * FROM con_concepto_niif WHERE " _
                               & "cod_concepto ='" & f_TextoSQL(Me.dgvSubgrupo.Item("cod_concepto", Me.dgvSubgrupo.CurrentRow.Index).Value) & "' and cod_tipo = '" & f_TextoSQL(tipo) & "'", g_strConexion)

            .m_strCodigoGrupo = Me.dgvGrupo.Item("cod_tipo", Me.dgvGrupo.CurrentRow.Index).Value

            .txtGrupo.Text = Me.dgvGrupo.Item("nom_tipo", Me.dgvGrupo.CurrentRow.Index).Value
            .txtCodigo.Text = dt.Rows(0).Item("cod_concepto")

            ' The code textbox is tagged with the group code, so the dialog keeps the group along
            ' with the concept code.
            .txtCodigo.Tag = tipo
            Des(.txtCodigo, False)
            .txtSubgrupo.Text = dt.Rows(0).Item("nom_concepto")
            .txtorden.Text = dt.Rows(0).Item("orden")


            .tipo = tipo
            ' The stored flags are "S" or anything else. For example, formula "S" checks rbtsi,
            ' and any other value, such as "N", checks rbtno. The suma flag is handled the same
            ' way.
            If dt.Rows(0).Item("formula") = "S" Then
                .rbtsi.Checked = True
            Else
                .rbtno.Checked = True
            End If

            If dt.Rows(0).Item("suma") = "S" Then
                .RBTSUMASI.Checked = True
            Else
                .RBTSUMANO.Checked = True
            End If
            .ShowDialog()

        End With

        ' After the dialog closes, the toolbar is refreshed from the permissions again, and the
        ' form closes if select is no longer allowed.
        If f_ActBarraGeneral(f_Permiso("Seleccionar", mdlVariable.PLAN_CONTABLE, g_strConexion, Me.dgvGrupo, Me.dgvSubgrupo), ts, Me.tsmRegistro, Me.dgvSubgrupo).PermisoSelect = False Then Me.Close()

    End Sub

    Private Sub tsmImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmImprimir.Click

        If f_ActBarraGeneral(f_Permiso("Seleccionar", mdlVariable.PLAN_CONTABLE, g_strConexion, Me.dgvGrupo, Me.dgvSubgrupo), ts, Me.tsmRegistro, Me.dgvSubgrupo).PermisoSelect = False Then Me.Close() : Exit Sub

        ' Any error in loading or showing the report jumps to Err_Rep, so the main window is
        ' re-enabled and the error is handled in one place.
        On Error GoTo Err_Rep
        With frmReporteNet
            Cursor.Current = Cursors.WaitCursor


            .Text = "Conceptos"

            With .g_Reporte

                ' The report file is read from the Reportes folder next to the application
                ' executable.
                .Load(My.Application.Info.DirectoryPath & "\Reportes\marca.rpt", OpenReportMethod.OpenReportByDefault)

                ' Formula fields take Crystal formula text, so each value is wrapped in single
                ' quotes to make it a string literal.
                .DataDefinition.FormulaFields.Item("Entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
                .DataDefinition.FormulaFields.Item("Informacion").Text = "'" & UCase(g_strInformacion) & "'"
                .DataDefinition.FormulaFields.Item("nombre1").Text = "'CONCEPTOS NIIF'"

                ' Concept columns are renamed to cod_marca and nom_marca for the loaded marca.rpt
                ' layout. All concepts are printed, whatever group is selected.
                .SetDataSource(f_dtDataTable("SELECT cod_concepto as cod_marca, nom_concepto as nom_marca FROM con_concepto_niif ORDER BY cod_marca, nom_marca", g_strConexion))
            End With

            Cursor.Current = Cursors.Arrow
            .ShowDialog()

        End With

' Success also falls through to this label, so the main window is re-enabled on both paths.
Err_Rep:
        'Ver formularios
        mdiContabilidad.Enabled = True
        If f_blnError() = False Then Exit Sub

    End Sub

    Private Sub frmSubgrupo_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        ' Removes this form's buttons from ts when another window takes focus, so they are not
        ' left on the shared strip.
        Call VisibleMenu(False)
    End Sub

    'Cargar el formulario
    Private Sub frmSubgrupo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Establecer las propiedades para el formulario
        With dgvGrupo
            ' Only the columns defined on the grid are shown when the DataSet is bound, not one
            ' per table column.
            .AutoGenerateColumns = False
        End With
        LlenarGrupo()

    End Sub

    'Activar el formulario
    Private Sub frmSubgrupo_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        'Mostrar el menu
        Call VisibleMenu()

        ts.Visible = True

        'Mostrado
        If m_blnMostrado Then
            ' The first activation comes before Shown, which does its own check. This check
            ' therefore covers only later re-activations.
            If f_ActBarraGeneral(f_Permiso("Seleccionar", mdlVariable.PLAN_CONTABLE, g_strConexion, Me.dgvGrupo, Me.dgvSubgrupo), ts, Me.tsmRegistro, Me.dgvSubgrupo).PermisoSelect = False Then Me.Close()
        End If


    End Sub

    'Se muestra el formulario
    Private Sub frmSubgrupo_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        If f_ActBarraGeneral(f_Permiso("Seleccionar", mdlVariable.PLAN_CONTABLE, g_strConexion, Me.dgvGrupo, Me.dgvSubgrupo), ts, Me.tsmRegistro, Me.dgvSubgrupo).PermisoSelect = False Then Me.Dispose()
        ' Permissions are checked before maximizing, and the form is disposed when select is
        ' denied.
        Me.WindowState = FormWindowState.Maximized

        m_blnMostrado = True

    End Sub

    'Llenar opciones del menú
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        ' Any failing statement is skipped. For example, disposing a button that was never added
        ' (Items.Item returns Nothing) does not stop the rest of the routine.
        On Error Resume Next
        With ts
            If Visible Then

                ' Each button gets a fixed Name, so the Else branch can find and dispose it by
                ' that name. Separators are named tsbSep1 to tsbSep4 for the same reason.
                tsb = New ToolStripButton
                tsb.Name = "tsbNuevo" : tsb.Text = "Nuevo" : tsb.Image = frmImg.img.Images.Item("nuevo")
                AddHandler tsb.Click, AddressOf tsmNuevo_Click
                .Items.Add(tsb)

                ' Gives the matching menu item the same image as its toolbar button.
                tsmNuevo.Image = frmImg.img.Images.Item("nuevo")

                tsbSep = New System.Windows.Forms.ToolStripSeparator : tsbSep.Name = "tsbSep1" : .Items.Add(tsbSep)
                tsb = New ToolStripButton
                tsb.Name = "tsbModificar" : tsb.Text = "Modificar" : tsb.Image = frmImg.img.Images.Item("modificar")
                AddHandler tsb.Click, AddressOf tsmModificar_Click
                .Items.Add(tsb)

                tsmModificar.Image = frmImg.img.Images.Item("modificar")

                tsb = New ToolStripButton
                tsb.Name = "tsbEliminar" : tsb.Text = "Eliminar" : tsb.Image = frmImg.img.Images.Item("eliminar")
                AddHandler tsb.Click, AddressOf tsmEliminar_Click
                .Items.Add(tsb)

                tsmEliminar.Image = frmImg.img.Images.Item("eliminar")

                tsbSep = New System.Windows.Forms.ToolStripSeparator : tsbSep.Name = "tsbSep2" : .Items.Add(tsbSep)
                tsb = New ToolStripButton
                tsb.Name = "tsbRefrescar" : tsb.Text = "Refrescar" : tsb.Image = frmImg.img.Images.Item("refrescar")
                AddHandler tsb.Click, AddressOf tsmRefrescar_Click
                .Items.Add(tsb)

                tsmRefrescar.Image = frmImg.img.Images.Item("refrescar")

                tsbSep = New System.Windows.Forms.ToolStripSeparator : tsbSep.Name = "tsbSep3" : .Items.Add(tsbSep)
                tsb = New ToolStripButton
                tsb.Name = "tsbImprimir" : tsb.Text = "Imprimir" : tsb.Image = frmImg.img.Images.Item("imprimir")
                AddHandler tsb.Click, AddressOf tsmImprimir_Click
                .Items.Add(tsb)

                tsmImprimir.Image = frmImg.img.Images.Item("imprimir")
                tsbSep = New System.Windows.Forms.ToolStripSeparator : tsbSep.Name = "tsbSep4" : .Items.Add(tsbSep)
                tsb = New ToolStripButton
                tsb.Name = "tsbCerrar" : tsb.Text = "Cerrar" : tsb.Image = frmImg.img.Images.Item("cerrar")
                AddHandler tsb.Click, AddressOf tsmCerrar_Click
                .Items.Add(tsb)

                tsmCerrar.Image = frmImg.img.Images.Item("cerrar")
            Else
                ' Dispose removes each item from ts. The names here must match those set in the
                ' True branch.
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

            ' Runs on both branches, so the exit menu image is set whether the buttons are being
            ' added or removed.
            tsmSalir.Image = frmImg.img.Images.Item("salir")

        End With
    End Sub

    'Cerrar el formulario
    Private Sub frmSubgrupo_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Hides the toolbar strip before the form is disposed.
        ts.Visible = False
        Me.Dispose()
    End Sub

#End Region

    ''' <summary>
    ''' Appends one concept row to dgvSubgrupo for each con_concepto_niif row of the group at
    ''' RowIndex. It does not clear the grid, so callers clear it first, as the group RowEnter
    ''' handler does.
    ''' </summary>
    Public Sub LlenarSubgrupo(ByVal RowIndex As Integer)
        ' Without a current group row, nothing is loaded and tipo keeps its previous value.
        If Me.dgvGrupo.CurrentRow Is Nothing Then Exit Sub
        tipo = ""
        Dim dt As DataTable = f_dtDataTable("SELECT * FROM con_concepto_niif WHERE cod_tipo = '" & f_TextoSQL(Me.dgvGrupo.Item("cod_tipo", RowIndex).Value) & "'", g_strConexion)

        'Cargar el d.gb
        If dt.Rows.Count > 0 Then
            Dim i As Integer

            For i = 0 To dt.Rows.Count - 1
                ' The group code is read again on each pass, so tipo is left holding that group's
                ' code after at least one row.
                tipo = f_Val(Me.dgvGrupo.Item("cod_tipo", RowIndex).Value)
                With Me.dgvSubgrupo

                    .Rows.Add()
                    With .Rows(.RowCount - 1)

                        .Cells("cod_concepto").Value = dt.Rows(i).Item("cod_concepto")
                        .Cells("nom_concepto").Value = dt.Rows(i).Item("nom_concepto")
                        .Cells("orden").Value = dt.Rows(i).Item("orden")
                    End With
                End With
            Next
        End If

        If f_ActBarraGeneral(f_Permiso("Seleccionar", mdlVariable.PLAN_CONTABLE, g_strConexion, Me.dgvGrupo), ts, Me.tsmRegistro, Me.dgvGrupo).PermisoSelect = False Then Me.Close()

    End Sub

    ''' <summary>
    ''' Handles row entry in the group grid. It clears the concepts and reloads them for the entered
    ''' group, which also updates tipo.
    ''' </summary>
    Public Sub dgvContrato_RowEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGrupo.RowEnter
        Me.dgvSubgrupo.RowCount = 0
        ' A blank cod_tipo cell leaves the concept grid empty.
        If Me.dgvGrupo.Rows(e.RowIndex).Cells("cod_tipo").Value IsNot Nothing And Me.dgvGrupo.RowCount > 0 Then Call LlenarSubgrupo(e.RowIndex)

        If f_ActBarraGeneral(f_Permiso("Seleccionar", mdlVariable.PLAN_CONTABLE, g_strConexion, Me.dgvGrupo, Me.dgvSubgrupo), ts, Me.tsmRegistro, Me.dgvSubgrupo).PermisoSelect = False Then Me.Dispose()

    End Sub

    Private Sub tsmCerrar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmCerrar.Click
        Me.Close() 'Cerrar
    End Sub

    Private Sub tsmEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        ' A failure anywhere in the delete jumps to Err_Dev, where the open transaction is rolled
        ' back.
        On Error GoTo Err_Dev
        'Eliminar el registro del d.gb
        If Me.dgvSubgrupo.RowCount = 0 Then Exit Sub

        ' Delete permission is checked against the group grid only.
        If f_ActBarraGeneral(f_Permiso("delete", mdlVariable.PLAN_CONTABLE, g_strConexion, Me.dgvGrupo), ts, Me.tsmRegistro, Me.dgvGrupo).PermisoDelete = False Then Exit Sub

        'Permiso
        If MsgBox("Desea eliminar el registro seleccionado.", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.No Then Exit Sub
        'Iniciar el manejador de transacción
        g_Transaccion = cn.BeginTransaction

        'Eliminar las cuentas del concepto
        f_intSQL("DELETE FROM con_concepto_cuenta_niif WHERE cod_concepto ='" & f_TextoSQL(Me.dgvSubgrupo.Item("cod_concepto", Me.dgvSubgrupo.CurrentRow.Index).Value) & "' and " _
                 & "cod_tipo='" & f_TextoSQL(tipo) & "'", cn, g_Transaccion)

        'Eliminar el concepto
        f_intSQL("DELETE FROM con_concepto_niif WHERE cod_concepto ='" & f_TextoSQL(Me.dgvSubgrupo.Item("cod_concepto", Me.dgvSubgrupo.CurrentRow.Index).Value) & "' and " _
                 & "cod_tipo = '" & f_TextoSQL(tipo) & "' ", cn, g_Transaccion)


        ' Both grids are cleared rather than reloaded, so the deleted concept disappears until the
        ' user enters a group row again.
        Me.dgvcuentas.Rows.Clear()
        Me.dgvSubgrupo.Rows.Clear()

        'Terminar la sentencia
        g_Transaccion.Commit()

        If f_ActBarraGeneral(f_Permiso("Seleccionar", mdlVariable.PLAN_CONTABLE, g_strConexion, Me.dgvGrupo), ts, Me.tsmRegistro, Me.dgvGrupo).PermisoSelect = False Then Me.Close() : Exit Sub

' Success also reaches this label. The rollback runs only when f_blnError reports an error.
Err_Dev:
        If f_blnError() = True Then
            'Deshacer la transacción
            Call DeshacerTransaccion(g_Transaccion)
            Exit Sub
        End If

    End Sub

    Private Sub tsmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click

        ' Stops without opening the dialog when insert permission is not granted.
        If f_ActBarraGeneral(f_Permiso("Insertar", mdlVariable.PLAN_CONTABLE, g_strConexion, Me.dgvGrupo, Me.dgvSubgrupo), ts, Me.tsmRegistro, Me.dgvSubgrupo).PermisoInsert = False Then Exit Sub

        g_blnEditando = False


        'Se muestra el R.E
        With frmSubgrupoRegistro

            Dim dt As DataTable = f_dtDataTable("SELECT * FROM con_tipo_niif WHERE cod_tipo ='" & f_TextoSQL(Me.dgvGrupo.Item("cod_tipo", Me.dgvGrupo.CurrentRow.Index).Value) & "'", g_strConexion)
            ' The new concept's group is passed as the current group row's code and name, so a
            ' group row must be selected.
            .m_strCodigoGrupo = Me.dgvGrupo.Item("cod_tipo", Me.dgvGrupo.CurrentRow.Index).Value

            .txtGrupo.Text = Me.dgvGrupo.Item("nom_tipo", Me.dgvGrupo.CurrentRow.Index).Value

            .ShowDialog()


        End With

        If f_ActBarraGeneral(f_Permiso("Seleccionar", mdlVariable.PLAN_CONTABLE, g_strConexion, Me.dgvGrupo, Me.dgvSubgrupo), ts, Me.tsmRegistro, Me.dgvSubgrupo).PermisoSelect = False Then Me.Close()

    End Sub

    Private Sub dgvSubgrupo_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSubgrupo.RowEnter

        ' Clears the accounts and reloads them for the entered concept, but only when its
        ' cod_concepto cell has a value.
        Me.dgvcuentas.RowCount = 0
        If Me.dgvSubgrupo.Rows(e.RowIndex).Cells("cod_concepto").Value IsNot Nothing And Me.dgvSubgrupo.RowCount > 0 Then Call Llenarcuentas(e.RowIndex)

        If f_ActBarraGeneral(f_Permiso("Seleccionar", mdlVariable.PLAN_CONTABLE, g_strConexion, Me.dgvGrupo, Me.dgvSubgrupo), ts, Me.tsmRegistro, Me.dgvSubgrupo).PermisoSelect = False Then Me.Dispose()

    End Sub

    'Llenar los grupos
    Public Sub LlenarGrupo()

        ' Groups are ordered by code, which sets the row order of the group grid.
        m_strSQL = "SELECT * FROM con_tipo_niif" & " ORDER BY cod_tipo"
        On Error GoTo Err_Carga
        With dgvGrupo
            ' The table name passed to f_dsDataSet must match DataMember on the next line, or the
            ' grid binds to no rows.
            .DataSource = f_dsDataSet(m_strSQL, "con_tipo_niif", cn, Nothing)
            .DataMember = "con_tipo_niif"
            .Refresh()
        End With

Err_Carga:
        ' Success also falls through to this label. Any error is passed to f_blnError and the
        ' routine ends.
        If f_blnError() Then Exit Sub
    End Sub

    Private Sub tsmRefrescar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmRefrescar.Click

        ' The button's enabled state depends on the insert flag from this check.
        If f_ActBarraGeneral(f_Permiso("Seleccionar", mdlVariable.PLAN_CONTABLE, g_strConexion, Me.dgvGrupo), ts, Me.tsmRegistro, Me.dgvGrupo).PermisoInsert = False Then Exit Sub

        ' Rebinds the group grid from the database.
        Call LlenarGrupo()

        If f_ActBarraGeneral(f_Permiso("Seleccionar", mdlVariable.PLAN_CONTABLE, g_strConexion, Me.dgvGrupo), ts, Me.tsmRegistro, Me.dgvGrupo).PermisoSelect = False Then Me.Dispose()

    End Sub

    Private Sub dgvGrupo_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGrupo.CellContentClick

    End Sub

    Private Sub dgvcuentas_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvcuentas.CellContentClick

    End Sub

    Private Sub dgvSubgrupo_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSubgrupo.CellContentClick

    End Sub

    ''' <summary>
    ''' Appends one row to dgvcuentas for each account linked to the concept at RowIndex under the
    ''' group in tipo. Callers clear the grid first.
    ''' </summary>
    Public Sub Llenarcuentas(ByVal RowIndex As Integer)
        If Me.dgvSubgrupo.CurrentRow Is Nothing Then Exit Sub
        Dim dt As DataTable = f_dtDataTable("SELECT * FROM con_concepto_cuenta_niif WHERE cod_concepto = '" & f_TextoSQL(Me.dgvSubgrupo.Item("cod_concepto", RowIndex).Value) & "' and " _
                                            & "cod_tipo = '" & f_TextoSQL(tipo) & " '", g_strConexion)

        'Cargar el d.gb
        If dt.Rows.Count > 0 Then
            Dim i As Integer

            For i = 0 To dt.Rows.Count - 1
                With Me.dgvcuentas

                    .Rows.Add()
                    With .Rows(.RowCount - 1)

                        .Cells("cod_cue").Value = dt.Rows(i).Item("cod_cue")
                        .Cells("nom_cue").Value = dt.Rows(i).Item("nom_cue")

                    End With
                End With
            Next
        End If

        ' The permission check here looks only at the account grid.
        If f_ActBarraGeneral(f_Permiso("Seleccionar", mdlVariable.PLAN_CONTABLE, g_strConexion, Me.dgvcuentas), ts, Me.tsmRegistro, Me.dgvcuentas).PermisoSelect = False Then Me.Close()

    End Sub

    'Duplicar las comillas simples de un valor para usarlo dentro de un literal SQL
    Private Function f_TextoSQL(ByVal Valor As Object) As String
        ' Concatenating with an empty string turns Nothing into an empty string. Each quote is
        ' then doubled, so a'b becomes a''b and stays inside the quoted literal.
        Return CStr(Valor & "").Replace("'", "''")
    End Function
End Class
