' Lists the rows of the configuracion table in a grid and lets the user edit, clear or print their
' NIIF setting, with most actions first checking a permission for the user's CARGO through
' f_Permiso and f_ActBarraGeneral. Each time the form is activated it adds its own buttons to the
' shared strip Variables.ts, wired to the same handlers as its menu items, and on deactivation it
' hides the strip and disposes them again. LLenarsalario reloads the grid after loading, editing,
' clearing and refreshing. m_intRow, kept current by RowEnter, tells the edit and clear handlers
' which row is selected.
Imports FirebirdSql.Data.FirebirdClient
Imports System.Data.SqlClient

Public Class frmniif
    'Variables generales para manejar el estado del registro
    Dim m_strSQL As String    'Coleccion de caracteres SQL
    ''' <summary>
    ''' Updated by dgvsalario_RowEnter and read by tsmModificar_Click and tsmEliminar_Click; it is 0
    ''' until a row is entered.
    ''' </summary>
    Dim m_intRow As Integer    'Indice de filas del Grid 
    ''' <summary>
    ''' Set only at the end of frmniif_Shown, so frmniif_Activated skips its permission check until
    ''' the first display has finished.
    ''' </summary>
    Dim m_blnMostrado As Boolean    'Permite determinar si el formulario ya ha sido mostrado

    ''' <summary>
    ''' Reused for each button that VisibleMenu creates; clicks are wired with AddHandler rather
    ''' than through WithEvents.
    ''' </summary>
    Private WithEvents tsb As System.Windows.Forms.ToolStripButton
    Private tsbSep As System.Windows.Forms.ToolStripSeparator

    ''' <summary>
    ''' Called with True on every activation and with False on every deactivation. Without the
    ''' disposal branch, each activation would add another full set of buttons to the shared strip.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        '-------------------------------------------------------------------------------
        ' Mostrar/Ocultar Opciones del Menu de Acuerdo con los Permisos
        '-------------------------------------------------------------------------------

        On Error Resume Next

        With Variables.ts

            ' Adds separators tsbSep1, tsbSep3, tsbSep4 and tsbSep5 in front of Modificar,
            ' Refrescar, Imprimir and Cerrar, and gives each matching menu item the same image as
            ' its button.
            If Visible Then
                '   Separador principal
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep1"
                .Items.Add(tsbSep)


                tsb = New ToolStripButton
                tsb.Name = "tsbModificar"
                tsb.Text = "Modificar"
                tsb.Image = My.Resources.Recurso.modificar24
                AddHandler tsb.Click, AddressOf Me.tsmModificar_Click
                .Items.Add(tsb)
                ' The button and the menu item share a handler, because tsmModificar_Click handles
                ' both tsmModificar.Click and the AddHandler above.
                Me.tsmModificar.Image = My.Resources.Recurso.modificar24

                '   Separador principal y buscar
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep3"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbRefrescar"
                tsb.Text = "Refrescar"
                tsb.Image = My.Resources.Recurso.refrescar24
                AddHandler tsb.Click, AddressOf Me.tsmRefrescar_Click
                .Items.Add(tsb)
                Me.tsmRefrescar.Image = My.Resources.Recurso.refrescar24

                '   Separador principal y buscar
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep4"
                .Items.Add(tsbSep)

                'Imprimir
                tsb = New ToolStripButton
                tsb.Name = "tsbImprimir"
                tsb.Text = "Imprimir"
                tsb.Image = My.Resources.Recurso.imprimir24
                AddHandler tsb.Click, AddressOf Me.tsmImprimir_Click
                .Items.Add(tsb)
                Me.tsmImprimir.Image = My.Resources.Recurso.imprimir24
                '   Separador principal y buscar
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep5"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbCerrar"
                tsb.Text = "Cerrar"
                tsb.Image = My.Resources.Recurso.cerrar24
                AddHandler tsb.Click, AddressOf Me.tsmCerrar_Click
                .Items.Add(tsb)


            Else
                ' Items are looked up by the Name values given in the branch above, so a name
                ' changed there must also be changed here.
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
            Me.tsmSalir.Image = My.Resources.Recurso.salir24

        End With
    End Sub

    ''' <summary>
    ''' Reloads the grid only when the user may select. The second check comes after the reload, and
    ''' its If has no body, so only what f_ActBarraGeneral does with the strip, menu and grid passed
    ''' to it matters.
    ''' </summary>
    Public Sub Refrescar()
        '------------------------------------------------------------------------------
        ' Se valida si puede Consultar
        '------------------------------------------------------------------------------
        If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.CARGO, g_strConexion, dgvsalario), Variables.ts, tsmRegistro, dgvsalario).PermisoSelect = False Then Exit Sub

        LLenarsalario()

        '------------------------------------------------------------------------------
        ' Se valida si puede Consultar
        '------------------------------------------------------------------------------
        If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.CARGO, g_strConexion, dgvsalario), Variables.ts, tsmRegistro, dgvsalario).PermisoSelect = False Then
        End If

    End Sub

    Private Sub frmniif_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        '-------------------------------------------------------------------------------
        ' Manejar la visivilidad del Menu
        '-------------------------------------------------------------------------------

        Variables.ts.Visible = False    'Ocultar el menu
        ' Removes the buttons added on activation so that the next form to use Variables.ts starts
        ' from a strip without them.
        Call VisibleMenu(False) 'Ocultar Submenus
    End Sub

    Private Sub frmniif_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' With generation off, only the columns defined on the grid at design time are shown, and
        ' their data-property names must match the configuracion columns.
        dgvsalario.AutoGenerateColumns = False

        LLenarsalario()

    End Sub

    ''' <summary>
    ''' Binds the grid to a dataset whose table is named nom_entidad, holding every configuracion
    ''' row ordered by cod_entidad.
    ''' </summary>
    Private Sub LLenarsalario()
        On Error GoTo Err_SQL_LLenarMotivo

        With dgvsalario
            ' The table name passed here must match the DataMember set on the next line, or the
            ' grid binds to nothing.
            .DataSource = SqlS.f_dsDataSet("SELECT * FROM configuracion ORDER BY cod_entidad", "nom_entidad",
                                       Variables.cn)
            .DataMember = "nom_entidad"
            .Refresh()

        End With
' Reached by fall-through on success as well as by the jump on error, so pg.f_blnError runs on
' both paths.
Err_SQL_LLenarMotivo:
        pg.f_blnError()
    End Sub

    Private Sub frmniif_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        '-------------------------------------------------------------------------------
        ' Manejar la visivilidad del Menu
        '-------------------------------------------------------------------------------
        Variables.ts.Visible = True    'Mostrar el menu
        ' The buttons are rebuilt before the permission check so that f_ActBarraGeneral works on
        ' the strip with this form's buttons on it.
        Call VisibleMenu(True) 'Mostrar Submenus

        '------------------------------------------------------------------------------
        ' Se valida si puede Consultar
        '------------------------------------------------------------------------------
        If m_blnMostrado Then
            ' On later activations a revoked select permission closes the form; the first display
            ' is checked in frmniif_Shown.
            If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.CARGO, g_strConexion, dgvsalario), Variables.ts, tsmRegistro, dgvsalario).PermisoSelect = False Then
                Me.Close()
            End If
        End If
    End Sub

    Private Sub dgvsalario_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvsalario.RowEnter
        ' Records the row the user moves into so that edit and clear act on it even after focus
        ' moves to the menu or strip.
        m_intRow = e.RowIndex
    End Sub

    Private Sub frmniif_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        '------------------------------------------------------------------------------
        ' Se carga el CallBack para validar si puede Consultar
        '------------------------------------------------------------------------------
        If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.CARGO, g_strConexion, dgvsalario), Variables.ts, tsmRegistro, dgvsalario).PermisoSelect = False Then
            ' The form is disposed rather than closed when the user may not select. m_blnMostrado
            ' and the maximized state are still set afterwards.
            Me.Dispose()
        End If
        m_blnMostrado = True
        Me.WindowState = FormWindowState.Maximized

    End Sub

    Private Sub frmniif_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        '-------------------------------------------------------------------------------
        ' Manejar la visivilidad del Menu
        '-------------------------------------------------------------------------------
        Variables.ts.Visible = False    'Ocultar el menu

        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Opens frmniifregistro empty in new-record mode. A failed insert check disposes this form
    ''' instead of only skipping the action.
    ''' </summary>
    Private Sub tsmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        '-------------------------------------------------------------------------------------
        ' Procedimiento para ingresar un nuevo registro.
        '-------------------------------------------------------------------------------------

        '------------------------------------------------------------------------------
        ' Se valida si puede Insertar
        '------------------------------------------------------------------------------
        If f_ActBarraGeneral(f_Permiso("Insertar", Variables.CARGO, g_strConexion, dgvsalario), Variables.ts, tsmRegistro, dgvsalario).PermisoInsert = False Then
            Me.Dispose()
            Exit Sub
        End If

        ' Set to False before the dialog opens, in contrast with True in tsmModificar_Click, so
        ' the shared dialog can tell a new record from an edit.
        Variables.g_blnEditando = False
        frmniifregistro.ShowDialog()

        '------------------------------------------------------------------------------
        ' Se valida si puede Consultar, se actualiza la barra de Menu
        '------------------------------------------------------------------------------
        If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.CARGO, g_strConexion, dgvsalario), Variables.ts, tsmRegistro, dgvsalario).PermisoSelect = False Then
            Me.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Clears the NIIF setting inside a transaction, after the delete permission, a non-empty grid
    ''' and a Yes answer all pass; DefaultButton2 makes No the default answer.
    ''' </summary>
    Private Sub tsmEliminar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        '-------------------------------------------------------------------------------------
        ' Procedimiento para eliminar un seleccionado
        '-------------------------------------------------------------------------------------
        On Error GoTo Err_eliminar_motivo
        '------------------------------------------------------------------------------
        ' Se valida si puede Eliminar
        '------------------------------------------------------------------------------
        If f_ActBarraGeneral(f_Permiso("Eliminar", Variables.CARGO, g_strConexion, dgvsalario), Variables.ts, tsmRegistro, dgvsalario).PermisoDelete = False Then
            Me.Dispose()
            Exit Sub
        End If

        'Si no hay registros, no ejecuta la funcion
        If dgvsalario.RowCount = 0 Then
            Exit Sub
        End If

        '   Pide la confirmacion para eliminar el registro
        If MsgBox("Desea eliminar el registro seleccionado.", _
                          MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, My.Application.Info.ProductName) = MsgBoxResult.No Then
            Exit Sub
        End If
        '   Inicia transaccion para eliminar el registro
        g_Tran = cn.BeginTransaction

        '   Elimina la norma NIIF de la configuracion de la empresa
        f_intSQL("UPDATE configuracion SET norma_niif = 'N' WHERE cod_entidad <> '0'", Variables.cn, g_Tran)


        g_Tran.Commit()

        '   Se elimina el registro de la grilla
        dgvsalario.Rows.RemoveAt(m_intRow)

        '   Se refresca el grid 
        LLenarsalario()


        '------------------------------------------------------------------------------
        ' Se valida si puede Consultar, aqui se actualiza la barra del menu
        '------------------------------------------------------------------------------
        If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.CARGO, g_strConexion, dgvsalario), Variables.ts, tsmRegistro, dgvsalario).PermisoSelect = False Then
            Me.Dispose()
        End If

        ' Keeps the success path out of the error block, so DeshacerTransaccion runs only after a
        ' jump there and only when pg.f_blnError returns True.
        Exit Sub
Err_eliminar_motivo:
        If pg.f_blnError() Then
            DeshacerTransaccion(g_Tran)
        End If
    End Sub

    Private Sub tsmImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmImprimir.Click
        '--------------------------------------------------------------------------------
        ' Se valida si puede Consultar
        '-------------------------------------------------------------------------------
        If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.CARGO, g_strConexion, dgvsalario), Variables.ts, tsmRegistro, dgvsalario).PermisoSelect = False Then Exit Sub

        On Error GoTo Err_tsmImprimirRetiro
        ' Sets up the shared report form, loads norma_niif.rpt from the Reportes folder under the
        ' application directory, and shows it modally.
        With frmReporteNet
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            .Text = "Configuracion NIIF"  ' Titulo del formulario
            With .g_Reporte
                .Load(My.Application.Info.DirectoryPath & "\Reportes\norma_niif.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)

                ' The formula text is wrapped in single quotes so the report reads it as a string
                ' literal; the entity name and information text are upper-cased first.
                .DataDefinition.FormulaFields("Entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
                .DataDefinition.FormulaFields("Informacion").Text = "'" & UCase(g_strInformacion) & "'"

                ' The report gets the whole configuracion table through a fresh query on
                ' g_strConexion, not the rows in the grid.
                .SetDataSource(f_dtDataTable("SELECT * FROM  configuracion ", g_strConexion))
            End With
            ' Restores the arrow cursor before the modal dialog opens. An error while loading
            ' skips this line and jumps to the handler below.
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Arrow
            .ShowDialog()
        End With

Err_tsmImprimirRetiro:
        pg.f_blnError()
    End Sub

    ''' <summary>
    ''' Loads the configuration for the selected row into frmniifregistro, opens the dialog in edit
    ''' mode, then reloads the grid.
    ''' </summary>
    Private Sub tsmModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        '-------------------------------------------------------------------------------------
        ' Procedimiento para consultar/modificar los datos de un registro existente.
        '-------------------------------------------------------------------------------------
        Dim dtDatos As DataTable

        '------------------------------------------------------------------------------
        ' Se valida si puede Actualizar
        '------------------------------------------------------------------------------
        If f_ActBarraGeneral(f_Permiso("Actualizar", Variables.CARGO, g_strConexion, dgvsalario), Variables.ts, tsmRegistro, dgvsalario).PermisoUpdate = False Then
            Me.Dispose()
            Exit Sub
        End If

        If dgvsalario.RowCount = 0 Then
            Exit Sub
        End If
        '   Consulta los datos del registro seleccionado
        dtDatos = f_dtDataTable("SELECT * FROM configuracion WHERE norma_niif ='" & Replace(dgvsalario.Rows(m_intRow).Cells("nit_gerente").Value.ToString, "'", "''") & "'", g_strConexion)

        With frmniifregistro
            ' When no row matches, the dialog still opens in edit mode with whatever its controls
            ' already hold.
            If dtDatos.Rows.Count > 0 Then
                ' Only the value "S" selects rbtsi; any other value, including 'N', selects rbtno.
                If dtDatos.Rows(0)("norma_niif") = "S" Then
                    .rbtsi.Checked = True
                Else
                    .rbtno.Checked = True
                End If


                .txtCargo.Text = dtDatos.Rows(0)("base_calculo").ToString
                .txtnivel.Text = dtDatos.Rows(0)("puntos").ToString


            End If


            g_blnEditando = True   'Indica que se va a editar un registro

            .ShowDialog()

        End With


        LLenarsalario()


        '------------------------------------------------------------------------------
        ' Se valida si puede Consultar, aqui se actualiza la barra del menu
        '------------------------------------------------------------------------------
        If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.CARGO, g_strConexion, dgvsalario), Variables.ts, tsmRegistro, dgvsalario).PermisoSelect = False Then
            Me.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Has no Handles clause; it is reached only through the Cerrar button that VisibleMenu wires
    ''' with AddHandler.
    ''' </summary>
    Private Sub tsmCerrar_Click(ByVal sender As Object, ByVal e As EventArgs)
        '-------------------------------------------------------------------------------
        ' Se procede a cerrar el formulario
        '-------------------------------------------------------------------------------

        Me.Close()

    End Sub

    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        '-------------------------------------------------------------------------------
        ' Se Cierra el MDI Padre
        '-------------------------------------------------------------------------------
        mdisysconfiguracion.Close()
    End Sub

    ''' <summary>
    ''' Reloads before checking the select permission, and closes the form afterwards if that
    ''' permission is missing.
    ''' </summary>
    Private Sub tsmRefrescar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmRefrescar.Click
        '-------------------------------------------------------------------------------
        ' Refrescar la información en memoria
        '-------------------------------------------------------------------------------
        LLenarsalario()

        '------------------------------------------------------------------------------
        ' Se valida si puede Consultar
        '------------------------------------------------------------------------------
        If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.CARGO, g_strConexion, dgvsalario), Variables.ts, tsmRegistro, dgvsalario).PermisoSelect = False Then
            Me.Close()
        End If

    End Sub


    Private Sub dgvsalario_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvsalario.CellContentClick
    End Sub
End Class
