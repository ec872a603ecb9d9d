' Lists payroll discount entries for a chosen section and pay period, and lets the user add,
' change, delete and print them. The constructor fills the section list. Picking a section reloads
' its periods for g_intAñoTrabajo and clears the grid. A search builds m_strSQL and binds the
' grid, and printing reuses that same query. Toolbar buttons are added to the shared strip ts when
' the form is activated and disposed when it is deactivated. After each dialog or delete, the
' Seleccionar permission is checked again and the form closes if it is not granted.
Imports SySObjects 'Libreria de clases
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient 'administrador de datos
Imports System.Globalization 'utilizado para determinar el idioma del centro de pc
Public Class frmNovedadDescuento
    ''' <summary>
    ''' Set to True only at the end of frm_Shown, so frm_Activated skips its own permission check on
    ''' the first activation, because Shown does that check itself.
    ''' </summary>
    Private m_blnMostrado As Boolean 'indica que no se ha mostrado el formulario
    ''' <summary>
    ''' Written only by Buscar_Novedad_Descuento; tsmImprimir_Click sends this same text to the
    ''' report, so the printout follows the latest search.
    ''' </summary>
    Private m_strSQL As String
    ''' <summary>
    ''' Reassigned for each button built in VisibleMenu and left pointing at the Buscar button;
    ''' frm_Resize reads its Checked state to decide the layout.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    ''' <summary>
    ''' Reused for every separator; later code finds separators by name, not through this field.
    ''' </summary>
    Dim tsbSep As ToolStripSeparator
    Public Sub New()
        InitializeComponent()
        Llenar_Seccion()
    End Sub
    ''' <summary>
    ''' Adds every section, sorted by name, with nom_seccion as the text and ide_seccion as the
    ''' value. It runs from the constructor, so the list is filled before Load. Both normal
    ''' completion and errors reach f_blnError at L0.
    ''' </summary>
    Private Sub Llenar_Seccion()
        On Error GoTo L0
        Dim DT As DataTable, I As Integer
        DT = f_dtDataTable("SELECT * FROM nom_nomina_seccion ORDER BY nom_seccion", g_strConexion)
        With cboSeccion
            For I = 0 To DT.Rows.Count - 1
                .Items.Add(New ItemData(DT.Rows(I).Item("nom_seccion"), DT.Rows(I).Item("ide_seccion")))
            Next
        End With
L0:
        f_blnError()
    End Sub
    ''' <summary>
    ''' Builds m_strSQL from the checked radio button plus the selected section and period ids, then
    ''' binds the grid. If neither radio button is checked, no WHERE clause is added and the whole
    ''' view is loaded.
    ''' </summary>
    Private Sub Buscar_Novedad_Descuento()

        ' When no period text is shown, the method stops here before any query runs and before the
        ' grid is touched.
        If cboPeriodo.Text = "" Then
            MsgBox("Seleccione el periodo de pago para realizar la búsqueda.", MsgBoxStyle.Information, g_strApp)
            Exit Sub
        End If

        m_strSQL = "SELECT * FROM view_nom_tercero_novedad_descuento "
        If rbtTercero.Checked = True Then
            ' Single quotes in the typed name are doubled so the text stays inside the SQL
            ' literal. The % on both sides matches any substring, so "ana" matches "JUANA".
            m_strSQL = m_strSQL & _
                        "WHERE nom_ter LIKE '%" & Replace(txtPersonal.Text, "'", "''") & "%' AND ide_seccion ='" & ItemData(cboSeccion) & "' AND ide_periodo =" & "'" & ItemData(cboPeriodo) & "'" & " ORDER BY nom_ter"
        ElseIf rbtIdentificacion.Checked = True Then 'buscar por identificación
            ' Same substring match, but on nit_ter: "123" matches "9123456". Results are still
            ' ordered by name.
            m_strSQL = m_strSQL & _
                        "WHERE nit_ter LIKE '%" & Replace(txtIdentificacion.Text, "'", "''") & "%' AND ide_periodo ='" & ItemData(cboPeriodo) & "' AND ide_seccion ='" & ItemData(cboSeccion) & "' ORDER BY nom_ter"
        End If

        ' DataMember must equal the table name "c" that was passed to f_dsDataSet, or the grid
        ' shows nothing.
        With dgvNovedadDescuento
            .DataSource = f_dsDataSet(m_strSQL, "c", cn, Nothing)
            .DataMember = "c"
        End With
        f_blnError()
    End Sub
    ''' <summary>
    ''' Also called directly after the Nuevo and Modificar dialogs return OK, to refresh the grid.
    ''' After the search, the Seleccionar permission is checked again and the form closes if it is
    ''' lacking.
    ''' </summary>
    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        'llamar la función que cargar la información
        On Error GoTo L0
        'validar si hay registros
        If cboSeccion.SelectedIndex = -1 Then cboSeccion.SelectedIndex = 0
        If cboPeriodo.SelectedIndex = -1 Then cboPeriodo.SelectedIndex = 0
        Buscar_Novedad_Descuento()

        With dgvNovedadDescuento
            ' f_Permiso builds the permission object and f_ActBarraGeneral updates ts and
            ' tsmRegistro from it; PermisoSelect alone decides whether the form stays open.
            Dim clsPermiso As clsPermiso = f_Permiso("Seleccionar", Variables.NOVEDAD_DESCUENTO, g_strConexion, dgvNovedadDescuento, dgvNovedadDescuento)
            clsPermiso = f_ActBarraGeneral(clsPermiso, ts, tsmRegistro, dgvNovedadDescuento)
            If Not clsPermiso.PermisoSelect Then
                Me.Close()
                Exit Sub
            End If
        End With
L0:
        f_blnError()
    End Sub
    '///////////////////////////////////////////////
    '                   Eventos del Formulario
    '///////////////////////////////////////////////
    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        '////////////////////////////////////
        ts.Visible = False
        Me.Dispose()
        '////////////////////////////////////
    End Sub
    ''' <summary>
    ''' Centers grp at the top and hides it. If the Buscar button is checked, grp is shown and the
    ''' grid sits 4 pixels below it. Example: client height 600 and grp height 80 put the grid at Y
    ''' 84 with height 516. Otherwise the grid fills the client area.
    ''' </summary>
    Private Sub frm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Lets the layout continue past any statement that fails.
        On Error Resume Next
        With grp
            .Top = 0
            ' The division gives a Double, which is rounded when assigned to Left.
            .Left = (Me.ClientRectangle.Width / 2) - (.Width / 2)
            .Visible = False
        End With

        If Not tsb.Checked Then
            With dgvNovedadDescuento
                .SetBounds(0, 0, Me.ClientRectangle.Width, Me.ClientRectangle.Height)
            End With
        Else
            grp.Visible = True
            With dgvNovedadDescuento
                .SetBounds(0, grp.Height + 4, Me.ClientRectangle.Width, Me.ClientRectangle.Height - grp.Height - 4)
            End With
        End If
    End Sub
    ''' <summary>
    ''' Each text box follows the checked state of its own radio button, so only the box for the
    ''' selected search mode is active.
    ''' </summary>
    Private Sub rbt_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtTercero.CheckedChanged, rbtIdentificacion.CheckedChanged 'seleccionar empresa
        ActDes(txtPersonal, rbtTercero.Checked, , "Vacio", "Vacio")
        ActDes(txtIdentificacion, rbtIdentificacion.Checked, , "Vacio", "Vacio")
    End Sub
    ''' <summary>
    ''' With True, adds Nuevo, a separator, Modificar, Eliminar, a separator, Buscar, a separator,
    ''' Imprimir, a separator and Cerrar to ts. Each button is wired to the matching menu handler,
    ''' and the same icons are applied to the tsm menu items. With False, the buttons are disposed
    ''' by name, so names must match between the two branches.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        On Error Resume Next
        With ts
            If Visible Then 'Agrega Menu
                'boton Nuevo
                tsb = New ToolStripButton
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = My.Resources.Recursos.nuevo24
                AddHandler tsb.Click, AddressOf tsmNuevo_Click
                .Items.Add(tsb)
                tsmNuevo.Image = My.Resources.Recursos.nuevo24
                'separador
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep1"
                .Items.Add(tsbSep)
                'boton modificar
                tsb = New ToolStripButton
                tsb.Name = "tsbModificar"
                tsb.Text = "Modificar"
                tsb.Image = My.Resources.Recursos.modificar24
                AddHandler tsb.Click, AddressOf tsmModificar_Click
                .Items.Add(tsb)
                tsmModificar.Image = My.Resources.Recursos.modificar24
                'boton eliminar
                tsb = New ToolStripButton
                tsb.Name = "tsbEliminar"
                tsb.Text = "Eliminar"
                tsb.Image = My.Resources.Recursos.eliminar24
                AddHandler tsb.Click, AddressOf tsmEliminar_Click
                .Items.Add(tsb)
                tsmEliminar.Image = My.Resources.Recursos.eliminar24
                'separador 2
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep2"
                .Items.Add(tsbSep)
                'boton buscar
                tsb = New ToolStripButton
                tsb.Name = "tsbBuscar"
                tsb.Text = "Buscar"
                tsb.Image = My.Resources.Recursos.buscar24
                ' Starts checked when grp is visible, so the search panel state survives the form
                ' being deactivated and activated again.
                tsb.Checked = grp.Visible
                AddHandler tsb.Click, AddressOf tsmBuscar_Click
                .Items.Add(tsb)
                tsmBuscar.Image = My.Resources.Recursos.buscar24
                'separador
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep3"
                .Items.Add(tsbSep)
                'boton imprimir
                tsb = New ToolStripButton
                tsb.Name = "tsbImprimir"
                tsb.Text = "Imprimir"
                tsb.Image = My.Resources.Recursos.imprimir24
                AddHandler tsb.Click, AddressOf tsmImprimir_Click
                .Items.Add(tsb)
                tsmImprimir.Image = My.Resources.Recursos.imprimir24
                'separador 4
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep4"
                .Items.Add(tsbSep)
                'boton cerrar
                tsb = New ToolStripButton
                tsb.Name = "tsbCerrar"
                tsb.Text = "Cerrar"
                tsb.Image = My.Resources.Recursos.cerrar24
                AddHandler tsb.Click, AddressOf tsmCerrar_Click
                .Items.Add(tsb)
                ' Leaves tsb on the Buscar button, which frm_Resize and tsmBuscar_Click rely on.
                tsb = .Items("tsbBuscar")
            Else 'elimina menu
                ' Under On Error Resume Next, a name not found in the strip is skipped and
                ' disposal of the rest continues.
                .Items.Item("tsbNuevo").Dispose()
                .Items.Item("tsbSep1").Dispose()
                .Items.Item("tsbModificar").Dispose()
                .Items.Item("tsbEliminar").Dispose()
                .Items.Item("tsbSep2").Dispose()
                .Items.Item("tsbBuscar").Dispose()
                .Items.Item("tsbSep3").Dispose()
                .Items.Item("tsbImprimir").Dispose()
                .Items.Item("tsbSep4").Dispose()
                .Items.Item("tsbCerrar").Dispose()
                .Items.Item("tsbSep5").Dispose()
            End If
            tsmSalir.Image = My.Resources.Recursos.salir24
        End With
    End Sub

    ''' <summary>
    ''' Removing the buttons and hiding ts frees the shared strip for whichever form becomes active
    ''' next.
    ''' </summary>
    Private Sub frm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        VisibleMenu(False)
        ts.Visible = False
    End Sub
    ''' <summary>
    ''' Rebuilds the buttons each time the form is activated, pairing with frm_Deactivate.
    ''' </summary>
    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        VisibleMenu(True)
        ts.Visible = True
        If m_blnMostrado Then
            With dgvNovedadDescuento
                Dim clsPermiso As clsPermiso = f_Permiso("Seleccionar", Variables.NOVEDAD_DESCUENTO, g_strConexion, dgvNovedadDescuento, dgvNovedadDescuento)
                clsPermiso = f_ActBarraGeneral(clsPermiso, ts, tsmRegistro, dgvNovedadDescuento)
                If Not clsPermiso.PermisoSelect Then
                    Me.Close()
                    Exit Sub
                End If
            End With
        End If
    End Sub
    ''' <summary>
    ''' The error trap covers only the image assignment; On Error GoTo 0 turns it off, so a missing
    ''' column name below raises an error. The listed id columns are hidden, and AutoGenerateColumns
    ''' is turned off afterwards.
    ''' </summary>
    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        btnBuscar.Image = My.Resources.Recursos.buscar16
        On Error GoTo 0
        Me.WindowState = FormWindowState.Maximized
        With dgvNovedadDescuento
            .Columns("ide_novedad_descuento").Visible = False
            .Columns("cod_ter").Visible = False
            .Columns("ide_descuento").Visible = False
            .Columns("ide_periodo").Visible = False
            .AutoGenerateColumns = False
        End With
    End Sub
    ''' <summary>
    ''' Checks the Seleccionar permission once the form is first visible and closes it if the
    ''' permission is missing; m_blnMostrado is set last so later activations repeat the check.
    ''' </summary>
    Private Sub frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        With dgvNovedadDescuento
            Dim clsPermiso As clsPermiso = f_Permiso("Seleccionar", Variables.NOVEDAD_DESCUENTO, g_strConexion, dgvNovedadDescuento, dgvNovedadDescuento)
            clsPermiso = f_ActBarraGeneral(clsPermiso, ts, tsmRegistro, dgvNovedadDescuento)
            If Not clsPermiso.PermisoSelect Then
                Me.Close()
            End If
        End With
        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True
    End Sub
    '///////////////////////////////////////////////
    '                   Eventos del Formulario
    '///////////////////////////////////////////////
    Private Sub tsmCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Requires the Insertar permission. g_blnEditando is set to False before the registration
    ''' dialog opens; Modificar sets it to True. An OK result reruns the search.
    ''' </summary>
    Private Sub tsmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        'validar permisos para insertar
        With dgvNovedadDescuento
            Dim clsPermiso As clsPermiso = f_Permiso("Insertar", Variables.NOVEDAD_DESCUENTO, g_strConexion, dgvNovedadDescuento)
            clsPermiso = f_ActBarraGeneral(clsPermiso, ts, tsmRegistro, dgvNovedadDescuento)
            If clsPermiso.PermisoInsert Then
                g_blnEditando = False
                If frmNovedadDescuentoRegistro.ShowDialog = Windows.Forms.DialogResult.OK Then
                    btnBuscar_Click(btnBuscar, New System.EventArgs)
                End If
                clsPermiso = f_Permiso("Seleccionar", Variables.NOVEDAD_DESCUENTO, g_strConexion, dgvNovedadDescuento)
                clsPermiso = f_ActBarraGeneral(clsPermiso, ts, tsmRegistro, dgvNovedadDescuento)
                If Not clsPermiso.PermisoSelect Then
                    Me.Close()
                    Exit Sub
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Requires the actualizar permission and refuses rows whose per_cerrado is "S". The row is
    ''' reloaded from the view by its id and the registration dialog is prefilled. The
    ''' identification, person selector, section and discount fields are locked so only the amount
    ''' and dependence can change.
    ''' </summary>
    Private Sub tsmModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        On Error GoTo L0
        Dim DT As DataTable 'variable para traer los registros de la consulta preparada
        With frmNovedadDescuentoRegistro 'variable para guardar el nombre del formulario y acceder a sus controles
            'Validar permiso para modificar
            Dim clsPermiso As clsPermiso = f_Permiso("actualizar", Variables.NOVEDAD_DESCUENTO, g_strConexion, dgvNovedadDescuento)
            clsPermiso = f_ActBarraGeneral(clsPermiso, ts, tsmRegistro, dgvNovedadDescuento)
            If clsPermiso.PermisoUpdate Then 'si tiene permisos para modificar
                ' Needs a current row; if there is none, the error jumps to L0.
                If dgvNovedadDescuento("per_cerrado", dgvNovedadDescuento.CurrentRow.Index).Value = "S" Then
                    MsgBox("La novedad no puede ser modificada, ya se canceló.", MsgBoxStyle.Information, g_strApp)
                    Exit Sub
                End If

                DT = f_dtDataTable("SELECT * FROM view_nom_tercero_novedad_descuento WHERE ide_novedad_descuento ='" & _
                                   dgvNovedadDescuento("ide_novedad_descuento", dgvNovedadDescuento.CurrentRow.Index).Value & "'", g_strConexion)
                If DT.Rows.Count > 0 Then 'si hay datos para modificar

                    ActDes(.txtIdentificacion, False, , "Vacio", "Vacio")
                    .btnSeleccionarPersonal.Enabled = False


                    .cboSeccion.Enabled = False
                    .cboDescuento.Enabled = False

                    ' Selects the combo items whose stored ids match the loaded row.
                    f_intEncontrarObjetoLista(.cboSeccion, DT.Rows(0).Item("ide_seccion"), 0)
                    f_intEncontrarObjetoLista(.cboDescuento, DT.Rows(0).Item("ide_descuento"), 0)
                    f_intEncontrarObjetoLista(.cboDepende, DT.Rows(0).Item("cod_depende"), 0)
                    ' When the selected cboDepende value is above 1, the amount goes to the
                    ' percentage box; otherwise it fills both value boxes. "N0" drops decimals, so
                    ' 150000 shows as "150,000" in a culture that groups with commas.
                    If ItemData(.cboDepende, .cboDepende.SelectedIndex) > 1 Then
                        .txtTotalPorcentajeDescuento.Text = Format(f_Val(DT.Rows(0).Item("val_novedad_descuento")), "N0")
                    Else
                        .txtTotalValorDescuento.Text = Format(f_Val(DT.Rows(0).Item("val_novedad_descuento")), "N0")
                        .txtValorDescuento.Text = Format(f_Val(DT.Rows(0).Item("val_novedad_descuento")), "N0")
                    End If

                    .txtIdentificacion.Text = DT.Rows(0).Item("nit_ter")
                    .txtCodigo.Text = DT.Rows(0).Item("cod_ter")
                    .txtPersonal.Text = DT.Rows(0).Item("nom_ter")
                End If
                ' Set before ShowDialog whether or not the lookup returned a row.
                g_blnEditando = True
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    btnBuscar_Click(btnBuscar, New System.EventArgs)
                End If

                clsPermiso = f_Permiso("Seleccionar", Variables.NOVEDAD_DESCUENTO, g_strConexion, dgvNovedadDescuento)
                clsPermiso = f_ActBarraGeneral(clsPermiso, ts, tsmRegistro, dgvNovedadDescuento)
                If Not clsPermiso.PermisoSelect Then
                    Me.Close()
                    Exit Sub
                End If

            End If
        End With
L0:
        f_blnError()
    End Sub

    ''' <summary>
    ''' Order of checks: empty grid, delete permission, confirmation with No as the default button,
    ''' then a closed-period check. Only after all of these does the delete run inside a
    ''' transaction.
    ''' </summary>
    Private Sub tsmEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        On Error GoTo L0
        If dgvNovedadDescuento.RowCount = 0 Then Exit Sub
        Dim clsPermiso As clsPermiso = f_Permiso("delete", Variables.NOVEDAD_DESCUENTO, g_strConexion, dgvNovedadDescuento)
        clsPermiso = f_ActBarraGeneral(clsPermiso, ts, tsmRegistro, dgvNovedadDescuento)
        'Validar permiso para eliminar
        If Not clsPermiso.PermisoDelete Then Exit Sub
        If MsgBox("Desea eliminar el registro seleccionado.", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, g_strApp) = MsgBoxResult.No Then Exit Sub
        If dgvNovedadDescuento("per_cerrado", dgvNovedadDescuento.CurrentRow.Index).Value = "S" Then
            MsgBox("La novedad no puede ser eliminada, ya se canceló.", MsgBoxStyle.Information, g_strApp)
            Exit Sub
        End If

        ' The transaction runs on the shared connection cn. If the delete or the commit fails,
        ' control reaches L0, and DeshacerTransaccion runs when f_blnError returns True.
        g_Tran = cn.BeginTransaction
        f_intSQL("DELETE FROM nom_novedad_descuento WHERE ide_novedad_descuento ='" & _
                dgvNovedadDescuento("ide_novedad_descuento", dgvNovedadDescuento.CurrentRow.Index).Value & "'", cn, g_Tran)
        g_Tran.Commit()
        ' Removes the row from the grid directly instead of running the search again.
        dgvNovedadDescuento.Rows.RemoveAt(dgvNovedadDescuento.CurrentRow.Index)
        clsPermiso = f_Permiso("Seleccionar", Variables.NOVEDAD_DESCUENTO, g_strConexion, dgvNovedadDescuento)
        clsPermiso = f_ActBarraGeneral(clsPermiso, ts, tsmRegistro, dgvNovedadDescuento)
        If Not clsPermiso.PermisoSelect Then
            Me.Close()
            Exit Sub
        End If
L0:

        If f_blnError() Then DeshacerTransaccion(g_Tran)
    End Sub

    ''' <summary>
    ''' Toggles the search panel, sets the Buscar button's Checked state to match it, runs the
    ''' resize layout, and puts focus on the name box.
    ''' </summary>
    Private Sub tsmBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmBuscar.Click
        grp.Visible = Not grp.Visible 'ocultar o mostrar groupbox de buscar
        ' The Buscar button is looked up by name before its checked state is changed.
        tsb = ts.Items("tsbBuscar") 'buscar boton que ejecuto el evento
        tsb.Checked = grp.Visible
        frm_Resize(Me, New System.EventArgs) 'llamar el evento resize para acomodar groupbox de buscar
        txtPersonal.Focus() 'enfocar el primer control del groupbox buscar
    End Sub
    Private Sub tsmImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmImprimir.Click
        On Error GoTo L0
        With dgvNovedadDescuento
            Dim clsPermiso As clsPermiso = f_Permiso("Seleccionar", Variables.NOVEDAD_DESCUENTO, g_strConexion, dgvNovedadDescuento)
            clsPermiso = f_ActBarraGeneral(clsPermiso, ts, tsmRegistro, dgvNovedadDescuento)
            If Not clsPermiso.PermisoSelect Then
                Me.Close()
                Exit Sub
            End If
        End With
        ' Loads novedad_descuento.rpt from the Reportes folder next to the executable. Each header
        ' value from configuracion is wrapped in single quotes so Crystal reads it as a string
        ' formula.
        With frmReporteNet
            .g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\" & "novedad_descuento.rpt", OpenReportMethod.OpenReportByDefault)
            .g_Reporte.DataDefinition.FormulaFields("encabezado_1").Text = "'" & f_strCampo("configuracion", "encabezado_1", g_strConexion) & "'"
            .g_Reporte.DataDefinition.FormulaFields("encabezado_2").Text = "'" & f_strCampo("configuracion", "encabezado_2", g_strConexion) & "'"
            .g_Reporte.DataDefinition.FormulaFields("encabezado_3").Text = "'" & f_strCampo("configuracion", "encabezado_3", g_strConexion) & "'"
            ' The entity text is upper-cased before it is placed in the report.
            .g_Reporte.DataDefinition.FormulaFields("informacion").Text = "'" & UCase(f_strCampo("configuracion", "dat_entidad", g_strConexion)) & "'"
            ' Runs m_strSQL again, so the report shows the rows of the latest search.
            .g_Reporte.SetDataSource(f_dtDataTable(m_strSQL, g_strConexion))
            .Text = "Novedades en Descuento"
            .ShowDialog()
        End With
L0:

        f_blnError()

    End Sub
    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        ' Closes mdinomina rather than only this form.
        mdinomina.Close()
    End Sub


    ''' <summary>
    ''' Any section change empties the period list and unbinds the grid. If a section is selected,
    ''' it loads that section's periods whose per_desde falls in g_intAñoTrabajo. Each item shows
    ''' start and end in "dd - MMM - yyyy" form, joined by " - ", with ide_periodo as its value.
    ''' </summary>
    Private Sub cboSeccion_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSeccion.SelectedIndexChanged
        Dim DT As DataTable, I As Integer
        cboPeriodo.Items.Clear()

        dgvNovedadDescuento.DataSource = Nothing
        dgvNovedadDescuento.DataMember = ""

        If cboSeccion.SelectedIndex <> -1 Then

            'traer el periodo de pago que corresponden al año seleccionado
            DT = f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE ide_seccion ='" & ItemData(cboSeccion) & "' and YEAR(per_desde)='" & g_intAñoTrabajo & "'", g_strConexion)
            With cboPeriodo
                For I = 0 To DT.Rows.Count - 1
                    .Items.Add(New ItemData(Format(DT.Rows(I).Item("per_desde"), "dd - MMM - yyyy") + " - " + Format(DT.Rows(I).Item("per_hasta"), "dd - MMM - yyyy"), DT.Rows(I).Item("ide_periodo")))
                Next
            End With
        End If
    End Sub

    ''' <summary>
    ''' Unbinds the grid so it never shows rows for a period other than the one selected; a new
    ''' search is needed.
    ''' </summary>
    Private Sub cboPeriodo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPeriodo.SelectedIndexChanged
        dgvNovedadDescuento.DataSource = Nothing
        dgvNovedadDescuento.DataMember = ""
    End Sub
End Class
