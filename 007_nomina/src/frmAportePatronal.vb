' A Windows form that lists every row of nom_aporte_patronal in a grid and lets the user add, edit
' and delete rows from its menu or from buttons it places on the shared toolbar Variables.ts. Each
' action first passes the action name through SqlS.f_Permiso and then SqlS.f_ActBarraGeneral, and
' stops (or closes the form) when the matching permission flag is False. Adding and editing open
' frmAportePatronalRegistro as a dialog, with Variables.g_blnEditando telling the two cases apart,
' and reload the grid after an OK result. Deleting runs inside a transaction on Variables.cn that
' is undone through SqlS.DeshacerTransaccion when pg.f_blnError reports an error. Buttons are
' created on every activation and disposed on every deactivation, so the two handlers must stay
' paired.
Imports System
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Public Class frmAportePatronal
    ' --------------------------------------------------------------------------------
    Private m_blnMostrado As Boolean
    Private m_strSQL As String  ' Variable para la setencia SQL
    ''' <summary>
    ''' Passed unchanged as the Crystal Reports RecordSelectionFormula when the report is printed.
    ''' </summary>
    Private m_strReporte As String
    ' --------------------------------------------------------------------------------

    Private WithEvents tsb As ToolStripButton ' Botones de la barra de herramientas
    ''' <summary>
    ''' Also reused for each separator; removal looks separators up by Name, not through this field.
    ''' </summary>
    Private tsbSep As ToolStripSeparator      ' Separadores en los botones

    ''' <summary>
    ''' Hides the shared toolbar and strips this form's buttons, so the next activation can add a
    ''' fresh set without duplicates piling up on Variables.ts.
    ''' </summary>
    Private Sub frm_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        Variables.ts.Visible = False
        Call VisibleMenu(False)
    End Sub

    ''' <summary>
    ''' Runs on every activation, including the first one before Shown, and adds a new set of
    ''' buttons each time through VisibleMenu(True).
    ''' </summary>
    Private Sub frm_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' ---------------------------------------------------------
        ' Activar la barra de herramientas
        ' ---------------------------------------------------------
        Variables.ts.Visible = True
        Call VisibleMenu(True)

        ' Actualizar barra general
        '----------------------------------------------------------------------------------------------
        ' Permisos
        '----------------------------------------------------------------------------------------------
        If Me.m_blnMostrado = False Then Exit Sub
        ' Reached only after the first Shown; asks again for select permission each time the form
        ' regains focus and closes it if the permission is gone.
        With Me
            Dim objPerSelect As clsPermiso
            Dim objPerMenu As clsPermiso
            ' The permission object from f_Permiso is handed to f_ActBarraGeneral together with
            ' the toolbar, the menu and the grid; the object it returns carries the
            ' PermisoSelect/Insert/Update/Delete flags tested here and in the other handlers.
            objPerSelect = SqlS.f_Permiso("Seleccionar", Variables.APORTE_PATRONAL, Variables.g_strConexion, New Object() {.dgvAportePatronal})
            objPerMenu = SqlS.f_ActBarraGeneral(objPerSelect, Variables.ts, .tsmRegistro, .dgvAportePatronal)
            If objPerMenu.PermisoSelect = False Then
                .Close()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Binds the grid to a DataSet holding all columns of nom_aporte_patronal; DataMember must
    ''' match the table name given to f_dsDataSet, otherwise the grid finds no table to show.
    ''' </summary>
    Private Sub Llenar_Aporte_Patronal()
        ' -------------------------------------------------------
        ' Carga el grid con las Aportes patronales
        ' -------------------------------------------------------
        On Error GoTo Err_frmExtension_0_Llenar_Aporte
        With Me.dgvAportePatronal
            .DataSource = SqlS.f_dsDataSet("SELECT * FROM nom_aporte_patronal", "nom_aporte_patronal", Variables.cn, Nothing)
            .DataMember = "nom_aporte_patronal"
            .Refresh()
        End With

' No Exit Sub precedes this label, so pg.f_blnError runs after every call, successful or not.
Err_frmExtension_0_Llenar_Aporte:
        Dim strError As String = ""
        pg.f_blnError(strError)
    End Sub

    ''' <summary>
    ''' With True, adds Nuevo, a separator, Modificar, Eliminar, a separator and Cerrar to
    ''' Variables.ts; with False, disposes items by name. The toolbar buttons call the same handlers
    ''' as the menu items, so the permission checks apply to both.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        ' ---------------------------------------------------------------------------
        ' Ingresa los controles del menu a la barra de herramientas
        ' ---------------------------------------------------------------------------
        On Error Resume Next
        With Variables.ts
            If Visible Then
                ' Nuevo
                ' ------------------------------------------------------------------
                tsb = New ToolStripButton
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = My.Resources.Recursos.nuevo24
                ' The toolbar button and the tsmNuevo menu item share this handler, so both paths
                ' go through the same insert permission check.
                AddHandler tsb.Click, AddressOf Me.tsmNuevo_Click
                .Items.Add(tsb)
                Me.tsmNuevo.Image = My.Resources.Recursos.nuevo24

                ' Separadores
                ' -------------------------------------------------------
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep1"
                .Items.Add(tsbSep)

                ' Modificar
                ' --------------------------------------------------------------------------------------------------
                tsb = New ToolStripButton
                tsb.Name = "tsbModificar"
                tsb.Text = "Modificar"
                tsb.Image = My.Resources.Recursos.modificar24
                AddHandler tsb.Click, AddressOf Me.tsmModificar_Click
                .Items.Add(tsb)
                Me.tsmModificar.Image = My.Resources.Recursos.modificar24

                ' Eliminar
                ' --------------------------------------------------------------------------------------------------
                tsb = New ToolStripButton
                tsb.Name = "tsbEliminar"
                tsb.Text = "Eliminar"
                tsb.Image = My.Resources.Recursos.eliminar24
                AddHandler tsb.Click, AddressOf Me.tsmEliminar_Click
                .Items.Add(tsb)
                Me.tsmEliminar.Image = My.Resources.Recursos.eliminar24

                ' Separadores
                ' -------------------------------------------------------
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep4"
                .Items.Add(tsbSep)

                ' Cerrar
                ' ----------------------------------
                tsb = New ToolStripButton
                tsb.Name = "tsbCerrar"
                tsb.Text = "Cerrar"
                tsb.Image = My.Resources.Recursos.cerrar24
                AddHandler tsb.Click, AddressOf Me.tsmCerrar_Click
                .Items.Add(tsb)
            Else
                ' Items(name) returns Nothing for a name not on the toolbar, so .Dispose() raises
                ' an error; On Error Resume Next moves on to the next line, which lets this list
                ' name items that VisibleMenu(True) never adds.
                .Items("tsbNuevo").Dispose()
                .Items("tsbSep1").Dispose()
                .Items("tsbModificar").Dispose()
                .Items("tsbEliminar").Dispose()
                .Items("tsbSep2").Dispose()
                .Items("tsbBuscar").Dispose()
                .Items("tsbSep3").Dispose()
                .Items("tsbImprimir").Dispose()
                .Items("tsbSep4").Dispose()
                .Items("tsbCerrar").Dispose()
                .Items("tsbSep5").Dispose()
            End If
            ' Set in both branches, after the toolbar work.
            Me.tsmSalir.Image = My.Resources.Recursos.salir24
        End With
    End Sub

    ' ----------------------------------------------------------------------------------
    Private Sub frm_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The grid keeps its designer columns: the key column ide_patronal is hidden, and
        ' AutoGenerateColumns is turned off before Llenar_Aporte_Patronal binds the data so that
        ' binding adds no extra columns. An ide_patronal column must exist on the grid, or Load
        ' fails here.
        With Me.dgvAportePatronal
            .Columns("ide_patronal").Visible = False
            .AutoGenerateColumns = False
            Llenar_Aporte_Patronal()
        End With
    End Sub

    ''' <summary>
    ''' Runs once, on first display; checks select permission, maximizes the window, and only then
    ''' sets m_blnMostrado so later activations repeat the check.
    ''' </summary>
    Private Sub frm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' -------------------------------------------------------------------------------------------------------------------
        ' Presento el grid bind en la primera carga del mismo y coloco la ventana al máximo
        ' -------------------------------------------------------------------------------------------------------------------

        '----------------------------------------------------------------------------------------------
        ' Permisos
        '----------------------------------------------------------------------------------------------
        With Me
            Dim objPerSelect As clsPermiso
            Dim objPerMenu As clsPermiso
            objPerSelect = SqlS.f_Permiso("Seleccionar", Variables.APORTE_PATRONAL, Variables.g_strConexion, New Object() {.dgvAportePatronal})
            objPerMenu = SqlS.f_ActBarraGeneral(objPerSelect, Variables.ts, .tsmRegistro, .dgvAportePatronal)
            If objPerMenu.PermisoSelect = False Then
                .Close()
            End If
        End With

        Me.WindowState = FormWindowState.Maximized
        Me.m_blnMostrado = True
    End Sub

    ''' <summary>
    ''' Hides the shared toolbar and disposes the form, so the next use of the form starts with a
    ''' new instance.
    ''' </summary>
    Private Sub frm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' --------------------------------------------------------------------------------------------------
        ' Cerrar la forma
        ' --------------------------------------------------------------------------------------------------
        Variables.ts.Visible = False
        Call Me.Dispose()
    End Sub

    ''' <summary>
    ''' Silently returns when insert permission is missing; otherwise opens the registration dialog
    ''' in insert mode and reloads the grid only if the dialog returns OK.
    ''' </summary>
    Private Sub tsmNuevo_Click(sender As Object, e As EventArgs) Handles tsmNuevo.Click
        ' ------------------------------------------------------
        ' Agregar una Aporte patronal
        ' ------------------------------------------------------

        '----------------------------------------------------------------------------------------------
        ' Permisos
        '----------------------------------------------------------------------------------------------
        With Me
            Dim objPerInsert As clsPermiso
            Dim objPerMenu As clsPermiso
            objPerInsert = SqlS.f_Permiso("Insertar", Variables.APORTE_PATRONAL, Variables.g_strConexion, New Object() {.dgvAportePatronal})
            objPerMenu = SqlS.f_ActBarraGeneral(objPerInsert, Variables.ts, .tsmRegistro, .dgvAportePatronal)
            If objPerMenu.PermisoInsert = False Then
                Exit Sub
            End If
        End With

        ' Shared flag: set to False before showing the dialog for a new record and to True in
        ' tsmModificar_Click before editing.
        Variables.g_blnEditando = False ' Variable para editar        
        If frmAportePatronalRegistro.ShowDialog() = DialogResult.OK Then Call Llenar_Aporte_Patronal()

        '----------------------------------------------------------------------------------------------
        ' Actualizar barra general
        '----------------------------------------------------------------------------------------------
        With Me
            Dim objPerSelect As clsPermiso
            Dim objPerMenu As clsPermiso
            objPerSelect = SqlS.f_Permiso("Seleccionar", Variables.APORTE_PATRONAL, Variables.g_strConexion, New Object() {.dgvAportePatronal})
            objPerMenu = SqlS.f_ActBarraGeneral(objPerSelect, Variables.ts, .tsmRegistro, .dgvAportePatronal)
            If objPerMenu.PermisoSelect = False Then
                .Close()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Needs a current row. Its ide_patronal is used to read the row back from the table,
    ''' nom_patronal is copied into the dialog's txtNombreAporte, and the dialog opens in edit mode.
    ''' If CurrentRow is Nothing the lookup raises an error and control jumps to the error label.
    ''' </summary>
    Private Sub tsmModificar_Click(sender As Object, e As EventArgs) Handles tsmModificar.Click
        ' ---------------------------------------------------------------------------------------------------
        ' Modificar registro
        ' ---------------------------------------------------------------------------------------------------
        On Error GoTo Err_tsmModificar_Click

        ' Refers to the default instance of frmAportePatronalRegistro, so the text set below is
        ' what the dialog shows when ShowDialog opens that same instance.
        With frmAportePatronalRegistro
            '----------------------------------------------------------------------------------------------
            ' Permisos
            '----------------------------------------------------------------------------------------------
            Dim objPerUpdate As clsPermiso
            Dim objPerMenu As clsPermiso
            objPerUpdate = SqlS.f_Permiso("actualizar", Variables.APORTE_PATRONAL, Variables.g_strConexion, New Object() {Me.dgvAportePatronal})
            objPerMenu = SqlS.f_ActBarraGeneral(objPerUpdate, Variables.ts, tsmRegistro, Me.dgvAportePatronal)
            If objPerMenu.PermisoUpdate = False Then Exit Sub

            '----------------------------------------------------------------------------------------------
            ' Capturo los resultados
            '----------------------------------------------------------------------------------------------
            Dim dtt = SqlS.f_dtDataTable("SELECT * FROM nom_aporte_patronal WHERE ide_patronal ='" & Replace(Convert.ToString(Me.dgvAportePatronal.Item("ide_patronal", Me.dgvAportePatronal.CurrentRow.Index).Value), "'", "''") & "'", Variables.g_strConexion)
            ' The id is sent as quoted text with any single quote doubled, e.g. a value of 12
            ' gives WHERE ide_patronal ='12'. If no row matches, txtNombreAporte keeps whatever
            ' text it already had.
            If dtt.Rows.Count > 0 Then
                .txtNombreAporte.Text = dtt.Rows(0)("nom_patronal")
            End If

            '----------------------------------------------------------------------------------------------
            ' Mostrar los datos
            '----------------------------------------------------------------------------------------------
            Variables.g_blnEditando = True
            ' On OK the grid reloads here and then once more just after End With, which reloads it
            ' on every path, Cancel included.
            If frmAportePatronalRegistro.ShowDialog() = DialogResult.OK Then Call Llenar_Aporte_Patronal()
        End With

        ' Grid correspondencia
        '------------------------------------------------------------------------------------------------------
        Call Llenar_Aporte_Patronal()  ' Cargo el grid

        '----------------------------------------------------------------------------------------------
        ' Actualizar barra general
        '----------------------------------------------------------------------------------------------
        With Me
            Dim objPerSelect As clsPermiso
            Dim objPerMenu As clsPermiso
            objPerSelect = SqlS.f_Permiso("Seleccionar", Variables.APORTE_PATRONAL, Variables.g_strConexion, New Object() {.dgvAportePatronal})
            objPerMenu = SqlS.f_ActBarraGeneral(objPerSelect, Variables.ts, .tsmRegistro, .dgvAportePatronal)
            If objPerMenu.PermisoSelect = False Then
                .Close()
            End If
        End With
' Also reached on normal completion, since no Exit Sub comes before it.
Err_tsmModificar_Click:
        Dim strError As String = ""
        pg.f_blnError(strError)
    End Sub

    ''' <summary>
    ''' Returns at once on an empty grid or missing delete permission, asks for confirmation,
    ''' deletes the selected row's record in a transaction and then removes that row from the grid
    ''' without reloading from the table.
    ''' </summary>
    Private Sub tsmEliminar_Click(sender As Object, e As EventArgs) Handles tsmEliminar.Click
        ' -----------------------------------------------------------------------------------
        ' Eliminar el aporte patronal seleccionado del grid y de la tabla
        ' -----------------------------------------------------------------------------------
        On Error GoTo Err_tsmEliminar_Click
        If Me.dgvAportePatronal.RowCount = 0 Then Exit Sub

        '----------------------------------------------------------------------------------------------
        ' Permisos
        '----------------------------------------------------------------------------------------------
        With Me
            Dim objPerDelete As clsPermiso
            Dim objPerMenu As clsPermiso
            objPerDelete = SqlS.f_Permiso("delete", Variables.APORTE_PATRONAL, Variables.g_strConexion, New Object() {.dgvAportePatronal})
            objPerMenu = SqlS.f_ActBarraGeneral(objPerDelete, Variables.ts, .tsmRegistro, .dgvAportePatronal)
            If objPerMenu.PermisoDelete = False Then Exit Sub
        End With

        ' vbDefaultButton2 makes No the default answer, so pressing Enter does not delete.
        If MsgBox("Desea eliminar el registro seleccionado.", vbYesNo + vbQuestion + vbDefaultButton2, Variables.g_strApp) = vbNo Then Exit Sub

        '----------------------------------------------------------------------------------------------
        ' Eliminar el aporte patronal
        Variables.g_Tran = Variables.cn.BeginTransaction()
        ' The id is quoted and escaped the same way as in tsmModificar_Click; the DELETE and the
        ' Commit run on Variables.cn under Variables.g_Tran.
        SqlS.f_intSQL("DELETE FROM nom_aporte_patronal WHERE ide_patronal ='" & Replace(Convert.ToString(Me.dgvAportePatronal.Item("ide_patronal", Me.dgvAportePatronal.CurrentRow.Index).Value), "'", "''") & "'", Variables.cn, Variables.g_Tran)
        Variables.g_Tran.Commit()
        ' Uses the same CurrentRow index read for the DELETE, so the row removed from the grid
        ' matches the deleted record.
        Me.dgvAportePatronal.Rows.RemoveAt(Me.dgvAportePatronal.CurrentRow.Index)

        '----------------------------------------------------------------------------------------------
        ' Actualizar barra general
        '----------------------------------------------------------------------------------------------
        With Me
            Dim objPerSelect As clsPermiso
            Dim objPerMenu As clsPermiso
            objPerSelect = SqlS.f_Permiso("Seleccionar", Variables.APORTE_PATRONAL, Variables.g_strConexion, New Object() {.dgvAportePatronal})
            objPerMenu = SqlS.f_ActBarraGeneral(objPerSelect, Variables.ts, .tsmRegistro, .dgvAportePatronal)
            If objPerMenu.PermisoSelect = False Then
                .Close()
                Exit Sub
            End If
        End With

' Reached on success as well; DeshacerTransaccion is called only when pg.f_blnError returns True.
Err_tsmEliminar_Click:
        Dim strError As String = ""
        If pg.f_blnError(strError) Then
            Call SqlS.DeshacerTransaccion(Variables.g_Tran)
        End If
    End Sub

    ''' <summary>
    ''' Closes mdinomina rather than this form.
    ''' </summary>
    Private Sub tsmSalir_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmSalir.Click
        ' ---------------------------------------------------------------------------------------------------------
        ' Cerrar la aplicación
        ' ---------------------------------------------------------------------------------------------------------
        mdinomina.Close()
    End Sub

    ''' <summary>
    ''' Has no Handles clause; VisibleMenu wires it to the Cerrar toolbar button through AddHandler.
    ''' </summary>
    Private Sub tsmCerrar_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' ---------------------------------------------------------------------------------------------------------
        ' Cerrar la forma
        ' ---------------------------------------------------------------------------------------------------------
        Me.Close()
    End Sub

    ''' <summary>
    ''' Checks select permission and closes the form if it is missing; otherwise loads
    ''' APORTE_PATRONAL.rpt into frmReporteNet, applies m_strReporte as the record selection formula
    ''' and shows the report modally.
    ''' </summary>
    Private Sub tsmImprimir_Click(sender As Object, e As EventArgs)
        ' -------------------------------------------------------------------------------------------------
        ' Imprime un reporte con los aportes patronales
        ' -------------------------------------------------------------------------------------------------

        '----------------------------------------------------------------------------------------------
        ' Permisos
        '----------------------------------------------------------------------------------------------
        With Me
            Dim objPerSelect As clsPermiso
            Dim objPerMenu As clsPermiso
            objPerSelect = SqlS.f_Permiso("Seleccionar", Variables.APORTE_PATRONAL, Variables.g_strConexion, New Object() {.dgvAportePatronal})
            objPerMenu = SqlS.f_ActBarraGeneral(objPerSelect, Variables.ts, .tsmRegistro, .dgvAportePatronal)
            If objPerMenu.PermisoSelect = False Then
                .Close()
            Else
                On Error GoTo Err_tsmImprimir

                With frmReporteNet
                    ' The report file is read from a Reportes folder directly under the
                    ' application's directory, so it has to be deployed there next to the
                    ' executable.
                    .g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\APORTE_PATRONAL.rpt")
                    .g_Reporte.RecordSelectionFormula = Me.m_strReporte
                    Dim CrTables As Tables = .g_Reporte.DataDefinition.Tables
                    .Text = "Auxulios"
                    .ShowDialog()
                End With
' Reached after the report dialog closes too, so pg.f_blnError runs on every path through the Else
' branch.
Err_tsmImprimir:
                Dim strError As String = ""
                pg.f_blnError(strError)
            End If
        End With
    End Sub
    ' ------------------------------------------------------------------------------------------------------------------------------------------------------

End Class
