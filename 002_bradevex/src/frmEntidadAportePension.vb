''' <summary>
''' Lists the pension contribution entities in nom_entidad_aporte_pension in the dgvEntidad grid,
''' and lets the user add, edit and delete them from the form's menu and from buttons placed on the
''' shared Variables.ts toolbar. Each action first gets the matching permission through
''' SqlS.f_Permiso and SqlS.f_ActBarraGeneral. After acting, it checks the select permission again
''' and closes the form if that permission is gone. Adding and editing go through the
''' frmEntidadAportePensionRegistro dialog, with the shared Variables.g_blnEditando flag set before
''' it opens, and an OK result reloads the grid. The toolbar buttons are built on each activation
''' and disposed on each deactivation, so they sit on the shared toolbar while this form is the
''' active one.
''' </summary>
Public Class frmEntidadAportePension

    ''' <summary>
    ''' Stays False until frm_Shown has run. frm_Activated reads it to skip its permission refresh
    ''' on the first activation, which WinForms raises before Shown.
    ''' </summary>
    Dim m_blnMostrado As Boolean
    Dim m_strSQL As String
    Dim m_strReporte As String

    '---------------------------------------------------------------------------------------
    ' Procedure : frm_Deactivate
    ' DateTime  : 28/06/2006 11:08
    ' Purpose   : Oculta el menu de la aplicación y el de la ventana
    '---------------------------------------------------------------------------------------
    '
    Private Sub frm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ' Paired with frm_Activated: each time focus leaves, the shared toolbar is hidden and this
        ' form's buttons are disposed, and both come back when focus returns.
        Variables.ts.Visible = False
        ' Setea la barra de menú de la vntana a invisible
        VisibleMenu(False)
    End Sub
    '---------------------------------------------------------------------------------------
    ' Procedure : frm_Activated
    ' DateTime  : 28/06/2006 11:09
    ' Purpose   : Muestra el menu de la ventana y el de la aplicación
    '---------------------------------------------------------------------------------------
    '
    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated


        '---- Muestra la barra principal ----
        Variables.ts.Visible = True
        ' Muestra el menu propio del formualrio
        VisibleMenu(True)
        '---- Verifica si se requiere actualizar datos ----
        If m_blnMostrado = False Then
            ' On the first activation frm_Shown has not run yet and performs the same permission
            ' check itself, so returning here avoids doing it twice.
            Exit Sub
        End If

        ' Actualiza los datos del registro actual
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.ENTIDAD_APORTE_PENSION, Variables.g_strConexion, dgvEntidad), Variables.ts, tsmRegistro, dgvEntidad).PermisoSelect = False Then Me.Close()

    End Sub
    Private Sub Llenar_Entidad_Pension()

        ' On any failure control jumps to L0. There is no Exit Sub before L0, so the success path
        ' also falls through and pg.f_blnError runs after every fill.
        On Error GoTo L0

        With dgvEntidad
            ' The whole table is fetched again on Variables.cn and replaces the grid's data on
            ' every call. Since frm_Load set AutoGenerateColumns to False, only the grid's
            ' designed columns are shown.
            .DataSource = SqlS.f_dsDataSet("SELECT * FROM nom_entidad_aporte_pension ", "nom_entidad_aporte_pension", Variables.cn, Nothing)
            .DataMember = "nom_entidad_aporte_pension"
            .Refresh()
        End With


L0:
        Dim strError As String = ""
        pg.f_blnError(strError)
    End Sub

    '---------------------------------------------------------------------------------------
    ' Procedure : VisibleMenu
    ' DateTime  : 25/05/2006 03:44
    ' Purpose   : Oculta o visualiza el menu de la ventana
    '---------------------------------------------------------------------------------------
    '
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        ' Acciona los eventos del menu
        On Error Resume Next

        ' Each call with True builds a new set of buttons, and each call with False disposes them
        ' by name, so the two calls are used in pairs by frm_Activated and frm_Deactivate.
        With Variables.ts

            If Visible = True Then
                ' Nuevo
                Me.tsb = New System.Windows.Forms.ToolStripButton
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = My.Resources.Recursos.nuevo24
                ' The tsb field is reused for every button. AddHandler binds the click to this
                ' particular button object, so overwriting the field for the next button leaves
                ' this handler in place.
                AddHandler tsb.Click, AddressOf tsmNuevo_Click
                .Items.Add(tsb)
                tsmNuevo.Image = My.Resources.Recursos.nuevo24

                ' Separador
                Me.tsbSep = New System.Windows.Forms.ToolStripSeparator
                tsbSep.Name = "tsbSep1"
                .Items.Add(tsbSep)

                ' Modificar
                Me.tsb = New System.Windows.Forms.ToolStripButton
                tsb.Name = "tsbModificar"
                tsb.Text = "Modificar"
                tsb.Image = My.Resources.Recursos.modificar24
                AddHandler tsb.Click, AddressOf tsmModificar_Click
                .Items.Add(tsb)
                tsmModificar.Image = My.Resources.Recursos.modificar24

                ' Eliminar
                Me.tsb = New System.Windows.Forms.ToolStripButton
                tsb.Name = "tsbEliminar"
                tsb.Text = "Eliminar"
                tsb.Image = My.Resources.Recursos.eliminar24
                AddHandler tsb.Click, AddressOf tsmEliminar_Click
                .Items.Add(tsb)
                tsmEliminar.Image = My.Resources.Recursos.eliminar24

                ' Separador
                Me.tsbSep = New System.Windows.Forms.ToolStripSeparator
                tsbSep.Name = "tsbSep4"
                .Items.Add(tsbSep)

                ' Cerrar
                '
                Me.tsb = New System.Windows.Forms.ToolStripButton
                tsb.Name = "tsbCerrar"
                tsb.Text = "Cerrar"
                tsb.Image = My.Resources.Recursos.cerrar24
                AddHandler tsb.Click, AddressOf tsmCerrar_Click
                .Items.Add(tsb)


            Else
                ' Removal looks items up by the Name strings set above. The list also names items
                ' this form never adds (tsbSep2, tsbBuscar, tsbSep3, tsbImprimir, tsbSep5); On
                ' Error Resume Next skips each lookup that finds nothing, so the remaining items
                ' are still disposed.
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

            ' Runs on both branches, so the exit menu item keeps its icon whichever way the menu
            ' is toggled.
            tsmSalir.Image = My.Resources.Recursos.salir24

        End With
    End Sub
    '---------------------------------------------------------------------------------------
    ' Procedure : frm_Load
    ' DateTime  : 12/06/2006 09:45
    ' Purpose   : Rutinas que se ejecutan al cargar el formulario
    '---------------------------------------------------------------------------------------
    '
    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        With dgvEntidad
            ' The key column is hidden but kept, because the modify and delete handlers read
            ' ide_entidad from the current row. It must exist as a designed column, since this
            ' runs before any data is bound.
            .Columns("ide_entidad").Visible = False
            .AutoGenerateColumns = False
        End With
        Llenar_Entidad_Pension()

    End Sub
    '---------------------------------------------------------------------------------------
    ' Procedure : frm_Shown
    ' DateTime  : 12/06/2006 09:45
    ' Purpose   : Rutinas que se ejecutan al mostrar el formulario
    '---------------------------------------------------------------------------------------
    '
    Private Sub frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        '--- Actualiza datos ----
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.ENTIDAD_APORTE_PENSION, Variables.g_strConexion, dgvEntidad), Variables.ts, tsmRegistro, dgvEntidad).PermisoSelect = False Then Me.Close()

        ' Ubica y redimensiona el formulario
        Me.WindowState = FormWindowState.Maximized
        ' Activa la propiedad que indica que se cargó totalmente el formulario
        m_blnMostrado = True
    End Sub
    '---------------------------------------------------------------------------------------
    ' Procedure : frm_FormClosed
    ' DateTime  : 28/06/2006 11:09
    ' Purpose   : Se ejecuta al cerrar el formularuio
    '---------------------------------------------------------------------------------------
    '
    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Oculta la barra de herramientas
        Variables.ts.Visible = False

        ' Libera el objeto de la vista
        Me.Dispose()
    End Sub


    '---------------------------------------------------------------------------------------
    ' Rutinas de los botones del sistemas
    '---------------------------------------------------------------------------------------
    '
    Private Sub tsmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click

        '--- Verifica si tiene permisos de inserción ------
        With SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Insertar", Variables.ENTIDAD_APORTE_PENSION, Variables.g_strConexion, dgvEntidad), Variables.ts, tsmRegistro, dgvEntidad)
            ' f_ActBarraGeneral takes the f_Permiso result for the insert action together with the
            ' toolbar, menu and grid, and returns an object whose PermisoInsert decides whether
            ' the dialog opens at all.
            If .PermisoInsert = False Then Exit Sub
        End With

        ' The shared flag is False for a new record, while tsmModificar_Click sets it True before
        ' opening the same dialog.
        Variables.g_blnEditando = False
        ' This is the default form instance, the same object tsmModificar_Click fills before
        ' showing it. The grid reloads only when the dialog returns OK.
        With frmEntidadAportePensionRegistro
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Llenar_Entidad_Pension()
            End If
        End With

        '--- Actualiza datos ----
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.ENTIDAD_APORTE_PENSION, Variables.g_strConexion, dgvEntidad), Variables.ts, tsmRegistro, dgvEntidad).PermisoSelect = False Then Me.Close()
    End Sub
    Private Sub tsmModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmModificar.Click

        ' Any failure, including reading the current row when none is selected, jumps to L0. As in
        ' Llenar_Entidad_Pension, the normal path also falls through to it.
        On Error GoTo L0
        Dim dt As DataTable
        With frmEntidadAportePensionRegistro
            ' Verifica permisos de actualización
            With SqlS.f_ActBarraGeneral(SqlS.f_Permiso("actualizar", Variables.ENTIDAD_APORTE_PENSION, Variables.g_strConexion, dgvEntidad), Variables.ts, tsmRegistro, dgvEntidad)
                If .PermisoUpdate = False Then Exit Sub
            End With

            ' Obtiene los datos a editar
            dt = SqlS.f_dtDataTable("SELECT * FROM nom_entidad_aporte_pension WHERE ide_entidad ='" & Replace(Convert.ToString(dgvEntidad.Item("ide_entidad", dgvEntidad.CurrentRow.Index).Value), "'", "''") & "'", Variables.g_strConexion)
            ' The key from the current row was placed in the SQL as a quoted literal with each '
            ' doubled; for example A'1 becomes 'A''1'. When no row matches, the text boxes are not
            ' filled here.
            If dt.Rows.Count > 0 Then
                ' nom_tercero, cod_tercero and nit_tercero are copied into the dialog before
                ' ShowDialog, so the user starts from the stored values.
                .txtEntidad.Text = dt.Rows(0).Item("nom_tercero")
                .txtCodigo.Text = dt.Rows(0).Item("cod_tercero")

                .txtIdentificacion.Text = dt.Rows(0).Item("nit_tercero")
            End If

            Variables.g_blnEditando = True
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Llenar_Entidad_Pension()
            End If
        End With
        ' The grid is reloaded here whatever result the dialog returned, before the select
        ' permission is checked again.
        Llenar_Entidad_Pension()

        '--- Verifica si tiene permisos de Seleccion ------
        With SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.ENTIDAD_APORTE_PENSION, Variables.g_strConexion, dgvEntidad), Variables.ts, tsmRegistro, dgvEntidad)
            ' Without select permission the form closes, and execution still continues into the L0
            ' block below.
            If .PermisoSelect = False Then
                Me.Close()
            End If
        End With
L0:
        Dim strError As String = ""
        pg.f_blnError(strError)
    End Sub
    Private Sub tsmEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        On Error GoTo L0
        ' An empty grid has nothing to delete, so the permission check and the prompt are skipped.
        If dgvEntidad.RowCount = 0 Then Exit Sub
        ' Verifica permisos de eliminación
        With SqlS.f_ActBarraGeneral(SqlS.f_Permiso("delete", Variables.ENTIDAD_APORTE_PENSION, Variables.g_strConexion, dgvEntidad), Variables.ts, tsmRegistro, dgvEntidad)
            If .PermisoDelete = False Then Exit Sub
        End With

        ' vbDefaultButton2 makes No the default button, so pressing Enter does not delete.
        If MsgBox("Desea eliminar el registro seleccionado.", vbYesNo + vbDefaultButton2 + vbQuestion, Variables.g_strApp) = vbNo Then Exit Sub

        ' The transaction is kept in the shared Variables.g_Tran so the L0 block can pass it to
        ' SqlS.DeshacerTransaccion if the delete or the commit raises.
        Variables.g_Tran = Variables.cn.BeginTransaction()
        ' ide_entidad goes into the SQL as a quoted literal with each ' doubled. For example, a
        ' key 7'A becomes '7''A', so the quote does not end the literal early.
        SqlS.f_intSQL("DELETE FROM nom_entidad_aporte_pension WHERE ide_entidad ='" & Replace(Convert.ToString(dgvEntidad.Item("ide_entidad", dgvEntidad.CurrentRow.Index).Value), "'", "''") & "'", Variables.cn, Variables.g_Tran)
        Variables.g_Tran.Commit()
        ' After the commit, the row is removed from the grid directly instead of reloading the
        ' whole table.
        dgvEntidad.Rows.RemoveAt(dgvEntidad.CurrentRow.Index)

        '--- Verifica si tiene permisos de Seleccion ------
        With SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.ENTIDAD_APORTE_PENSION, Variables.g_strConexion, dgvEntidad), Variables.ts, tsmRegistro, dgvEntidad)
            If .PermisoSelect = False Then
                Me.Close()
                Exit Sub
            End If
        End With

L0:
        ' Reached both after an error and after a successful delete that keeps select permission.
        ' The rollback is requested only when pg.f_blnError returns True.
        If pg.f_blnError("") Then
            SqlS.DeshacerTransaccion(Variables.g_Tran)
        End If

    End Sub
    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        ' Closes mdinomina rather than this form, unlike tsmCerrar_Click.
        mdinomina.Close()
    End Sub
    Private Sub tsmCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Connected to the Cerrar toolbar button through AddHandler in VisibleMenu, not through a
        ' Handles clause.
        Me.Close()
    End Sub
    Private Sub tsmImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '--- Verifica si tiene permisos de Seleccion ------
        With SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.ENTIDAD_APORTE_PENSION, Variables.g_strConexion, dgvEntidad), Variables.ts, tsmRegistro, dgvEntidad)
            If .PermisoSelect = False Then
                Me.Close()
                Exit Sub
            End If
        End With
        ' The error handler is armed only after the permission check, so a failure inside that
        ' check does not reach L0.
        On Error GoTo L0
        ' The report file is loaded from the Reportes folder under the application directory,
        ' given m_strReporte as its record selection formula, and shown modally in frmReporteNet.
        With frmReporteNet
            ' Carga el reporte
            .g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\ENTIDAD_APORTE_PENSION.rpt")

            ' Envía la fórmula 
            .g_Reporte.RecordSelectionFormula = m_strReporte

            ' Instancia los objetos que ejecutan desde la base de datos
            Dim x As CrystalDecisions.CrystalReports.Engine.DataDefinition
            x = .g_Reporte.DataDefinition
            ' Libera objetos
            x = Nothing

            .Text = "Auxulios"
            .ShowDialog()
        End With

L0:
        Dim strError As String = ""
        pg.f_blnError(strError)
    End Sub


    ''' <summary>
    ''' Holds whichever toolbar button VisibleMenu is building at the moment. It is overwritten for
    ''' each new button, so afterwards it refers only to the last one created.
    ''' </summary>
    Private WithEvents tsb As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' Reused the same way for each separator VisibleMenu adds.
    ''' </summary>
    Private tsbSep As System.Windows.Forms.ToolStripSeparator
End Class
