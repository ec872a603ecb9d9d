' Lists people's job assignments from view_thu_tercero_cargo in the dgvPersonal grid and lets the
' user create, edit, delete and print them, with every permission check using code 2203.
' BuscarRegistro builds a filter from whichever search radio button is checked, stores the final
' query in m_strSQL, and fills the grid one row at a time. tsmImprimir_Click later runs that same
' stored query again as the report's data source, so printing reflects the last search. Activation
' and deactivation add and remove this form's toolbar buttons, and tsb is left pointing at the
' Buscar button so frm_Resize can decide whether the search panel takes space above the grid.
' Nuevo and Modificar open frmAsignacionLaboralRegistro modally, and Modificar first preloads it
' from the selected row.
Imports SySObjects.SqlS
Imports SySObjects.Procedimientos
Public Class frmAsignacionLaboral
    ''' <summary>
    ''' Last query built by BuscarRegistro; it is kept after the search so tsmImprimir_Click can
    ''' feed the same filter to the report.
    ''' </summary>
    Private m_strSQL As String
    Private m_strReporte As String

    ''' <summary>
    ''' Reused for each toolbar button that VisibleMenu creates, then reset to the Buscar button,
    ''' whose Checked state frm_Resize reads to lay out the grid.
    ''' </summary>
    Private WithEvents tsb As System.Windows.Forms.ToolStripButton

    Private tsbSep As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Permission code passed to every f_Permiso call on this form, for the select, insert, update
    ''' and delete checks.
    ''' </summary>
    Private Const PERMISOS As Short = 2203

    ''' <summary>
    ''' Fills cboCentroCosto from the centro_costo table before the form is shown, so the
    ''' cost-centre search has entries to choose from.
    ''' </summary>
    Public Sub New()
        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        '---
        LlenarObjeto("centro_costo", "nom_centro_costo", "cod_centro_costo", "", "nom_centro_costo", cboCentroCosto, g_strConexion, -1)
    End Sub

    ''' <summary>
    ''' Runs the search for the checked radio button and reloads the grid. The base query keeps only
    ''' rows with cod_tipo 'T' and est_tercero '1' or '2'. One condition is appended for the chosen
    ''' criterion, plus car_actual='S' when chkCargoActual is ticked, and that criterion's column
    ''' becomes the ORDER BY. For example, a name search for ab'c with the box ticked appends
    ''' nom_ter LIKE '%ab''c%' AND car_actual='S' and sorts by nom_ter. Errors are shown in a
    ''' message box and reset the progress bar.
    ''' </summary>
    Friend Sub BuscarRegistro()
        'Variables locales
        Dim intI As Integer = 0
        Dim dtaTabla As DataTable
        Dim strGroupBy As String
        Dim strCargoActual As String
        '---
        Try
            strGroupBy = ""
            ' Computed before the branch so every criterion shares the same optional
            ' current-position filter.
            strCargoActual = IIf(chkCargoActual.Checked, " AND car_actual='S'", "")
            ' Clears the grid first, so a failed or empty search leaves it empty instead of
            ' showing the previous results.
            dgvPersonal.RowCount = 0

            stbTotalRegistros.Text = ""
            stbRegistroXdeY.Text = ""
            stbTotalRegistros.Text = "Realizando búsqueda..."

            ' Refreshes g_dtmFechaServidor from the connection, then DoEvents lets the status text
            ' repaint before the query blocks the UI thread.
            g_dtmFechaServidor = f_dtmFechaServidor(g_strConexion)
            Application.DoEvents()
            'Cadena Sql
            m_strSQL = "SELECT * FROM view_thu_tercero_cargo WHERE cod_tipo ='T' AND (est_tercero = '1' OR est_tercero = '2') "
            'Campo a ordenar y agrupar
            If rbtPersonal.Checked = True Then
                ' Single quotes in the typed text are doubled so they stay inside the SQL literal.
                ' The % on both sides makes this a contains match, so an empty box matches every
                ' non-null name.
                m_strSQL = m_strSQL & " AND nom_ter LIKE '%" & Replace(txtNombre.Text, "'", "''") & "%' " & strCargoActual
                strGroupBy = "nom_ter"
            ElseIf rbtIdentificacion.Checked = True Then
                m_strSQL = m_strSQL & " AND num_identificacion LIKE '%" & Replace(txtIdentificacion.Text, "'", "''") & "%' " & strCargoActual
                strGroupBy = "num_identificacion"
            ElseIf rbtNit.Checked = True Then
                m_strSQL = m_strSQL & " AND nit_ter LIKE '%" & Replace(txtNit.Text, "'", "''") & "%' " & strCargoActual
                strGroupBy = "nit_ter"
            ElseIf rbtCentroCosto.Checked = True Then
                ' A cost-centre search needs a selection. Without one the method exits with the
                ' grid already cleared and m_strSQL holding only the base query.
                If (cboCentroCosto.SelectedIndex = -1) = True Then
                    MessageBox.Show("Seleccione un centro de costo.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    cboCentroCosto.Focus()
                    Exit Sub
                End If
                ' Matches the selected item's exact cost-centre code instead of a LIKE pattern,
                ' and sorts by the cost-centre name.
                m_strSQL = m_strSQL & " AND cod_centro_costo ='" & f_strLiteral(pg.ItemData(cboCentroCosto)) & "' " & strCargoActual
                strGroupBy = "nom_centro_costo"
            End If

            'Ordenamiento
            m_strSQL = m_strSQL & "  ORDER BY " & strGroupBy
            'Traer datos
            dtaTabla = SqlS.f_dtDataTable(m_strSQL, g_strConexion)
            ' With no rows the toolbar refresh below is skipped, so this method rechecks
            ' permissions only when results exist.
            If (dtaTabla.Rows.Count = 0) = True Then
                stbTotalRegistros.Text = "No se encontraron coincidencias"
            Else
                stbTotalRegistros.Text = "Total registros: " & FormatNumber(dtaTabla.Rows.Count, 0)
                ' The bar's maximum is the row count, but the loop sets Value to the zero-based
                ' index. It therefore peaks at count minus one and is reset to 0 after the loop.
                pgb.Maximum = dtaTabla.Rows.Count
                For intI = 0 To dtaTabla.Rows.Count - 1
                    ' Each result appends one row, and the With block fills the last row, which is
                    ' the one just added. Cells are addressed by column name, so the grid's column
                    ' names must match these.
                    dgvPersonal.Rows.Add()
                    With dgvPersonal.Rows(dgvPersonal.RowCount - 1)
                        .Cells.Item("ide_tercero_cargo").Value = dtaTabla.Rows(intI).Item("ide_tercero_cargo")
                        ' ide_tercero_cargo and car_actual are copied as they come from the table;
                        ' the other text columns go through f_strNulo and the salary through
                        ' f_dblNulo.
                        .Cells.Item("cod_ter").Value = f_strNulo(dtaTabla.Rows(intI).Item("cod_ter"))
                        .Cells.Item("nit_ter").Value = f_strNulo(dtaTabla.Rows(intI).Item("nit_ter"))
                        .Cells.Item("num_identificacion").Value = f_strNulo(dtaTabla.Rows(intI).Item("num_identificacion"))
                        .Cells.Item("pri_apellido").Value = f_strNulo(dtaTabla.Rows(intI).Item("pri_apellido"))
                        .Cells.Item("seg_apellido").Value = f_strNulo(dtaTabla.Rows(intI).Item("seg_apellido"))
                        .Cells.Item("pri_nombre").Value = f_strNulo(dtaTabla.Rows(intI).Item("pri_nombre"))
                        .Cells.Item("otr_nombre").Value = f_strNulo(dtaTabla.Rows(intI).Item("otr_nombre"))
                        .Cells.Item("dir_ter").Value = f_strNulo(dtaTabla.Rows(intI).Item("dir_ter"))
                        .Cells.Item("sex_tercero").Value = f_strNulo(dtaTabla.Rows(intI).Item("sex_tercero"))

                        .Cells.Item("nom_seccion").Value = f_strNulo(dtaTabla.Rows(intI).Item("nom_seccion"))
                        .Cells.Item("nom_clase_nomina").Value = f_strNulo(dtaTabla.Rows(intI).Item("nom_clase_nomina"))
                        .Cells.Item("nom_cargo").Value = f_strNulo(dtaTabla.Rows(intI).Item("nom_cargo"))
                        .Cells.Item("administrativo").Value = f_strNulo(dtaTabla.Rows(intI).Item("administrativo"))
                        .Cells.Item("asistencial").Value = f_strNulo(dtaTabla.Rows(intI).Item("asistencial"))
                        .Cells.Item("car_actual").Value = dtaTabla.Rows(intI).Item("car_actual")
                        .Cells.Item("sal_basico").Value = f_dblNulo(dtaTabla.Rows(intI).Item("sal_basico"))
                        ' Entry and exit dates are passed through f_strFormatoFecha with the
                        ' yyyyMMdd pattern before they are shown.
                        .Cells.Item("fec_ingreso").Value = f_strFormatoFecha(dtaTabla.Rows(intI).Item("fec_ingreso"), "yyyyMMdd")
                        .Cells.Item("fec_egreso").Value = f_strFormatoFecha(dtaTabla.Rows(intI).Item("fec_egreso"), "yyyyMMdd")
                        ' Time in the position is derived per row from the same formatted entry
                        ' and exit dates, not read from the view.
                        .Cells.Item("tiempo_cargo").Value = f_dtmDiferenciaFechas(f_strFormatoFecha(dtaTabla.Rows(intI).Item("fec_ingreso"), "yyyyMMdd"), f_strFormatoFecha(dtaTabla.Rows(intI).Item("fec_egreso"), "yyyyMMdd"), Procedimientos_Rey.ResultadoDiferenciaFecha.Todo, False, "dd/MM/yyyy", True)
                        .Cells.Item("nom_tercero_jefe_actual").Value = f_strNulo(dtaTabla.Rows(intI).Item("nom_tercero_jefe_actual"))
                        .Cells.Item("nom_pais").Value = f_strNulo(dtaTabla.Rows(intI).Item("nom_pais"))
                        .Cells.Item("nom_centro_costo").Value = f_strNulo(dtaTabla.Rows(intI).Item("nom_centro_costo"))
                    End With
                    pgb.Value = intI
                Next intI
                pgb.Value = 0
                'Caja de herramientas
                With f_ActBarraGeneral(f_Permiso("Seleccionar", PERMISOS, g_strConexion, dgvPersonal), ts, tsmRegistro, dgvPersonal)
                    'Se verifica si se tiene permisos de consulta.
                    If (.PermisoSelect = False) Then
                        Me.Close()
                    End If
                End With
            End If
        Catch ex As System.Exception
            ' Resets the progress bar so a failure mid-load does not leave it partly filled; rows
            ' already added stay in the grid.
            pgb.Value = 0
            MessageBox.Show("Se ha encontrado una excepción que ha interrumpido el proceso actual " & vbNewLine & "Origen: " & ex.Source & " " & vbNewLine & "Descripción: " & vbNewLine & ex.Message, g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the search and then rechecks select permission even when nothing was found, because
    ''' BuscarRegistro refreshes the toolbar only after a non-empty result. Errors jump to L0, where
    ''' f_blnError reports them and the progress bar is reset if it returns True.
    ''' </summary>
    Friend Sub btnBuscar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        On Error GoTo L0
        BuscarRegistro()
        With f_ActBarraGeneral(f_Permiso("Seleccionar", PERMISOS, g_strConexion, dgvPersonal), ts, tsmRegistro, dgvPersonal)
            'Se verifica si se tiene permisos de consulta.
            If (.PermisoSelect = False) Then
                Me.Close()
            End If
        End With
        Exit Sub
L0:
        If f_blnError("") Then
            pgb.Value = 0
        End If
    End Sub

    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ts.Visible = False
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Centres grp at the top and hides it, then shows it again only if the Buscar toggle is
    ''' checked. For example, a client width of 1000 and a grp width of 600 give Left = 500 - 300 =
    ''' 200. With the panel hidden, the grid fills the client area above sst. With the panel shown,
    ''' the grid starts 4 pixels below grp and loses grp's height plus 4.
    ''' </summary>
    Private Sub frm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        On Error Resume Next
        With grp
            .Top = 0
            .Left = (Me.ClientRectangle.Width / 2) - (.Width / 2)
            .Visible = False
        End With
        ' The grid layout depends on tsb.Checked. VisibleMenu and tsmBuscar_Click point tsb at the
        ' tsbBuscar button, and On Error Resume Next covers the case where tsb is
        ' still Nothing before the first activation.
        If tsb.Checked = False Then
            With dgvPersonal
                .SetBounds(0, 0, Me.ClientRectangle.Width, Me.ClientRectangle.Height - sst.Height)
            End With
        Else
            grp.Visible = True
            With dgvPersonal
                .SetBounds(0, (grp.Height) + 4, Me.ClientRectangle.Width, Me.ClientRectangle.Height - grp.Height - sst.Height - 4)
            End With
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Handles all four radio buttons and passes each search input to ActDes with its own button's
    ''' Checked state, so every input is updated whenever any selection changes.
    ''' </summary>
    Private Sub rbt_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        rbtPersonal.CheckedChanged, _
        rbtIdentificacion.CheckedChanged, _
        rbtNit.CheckedChanged, _
        rbtCentroCosto.CheckedChanged

        ActDes(txtNombre, rbtPersonal.Checked, Nothing, "Vacio", "Vacio")
        ActDes(txtIdentificacion, rbtIdentificacion.Checked, Nothing, "Vacio", "Vacio")
        ActDes(txtNit, rbtNit.Checked, Nothing, "Vacio", "Vacio")
        ActDes(cboCentroCosto, rbtCentroCosto.Checked, Nothing, -2, -2)
    End Sub

    ''' <summary>
    ''' Adds this form's buttons to the strip when Visible is True and disposes them by name when it
    ''' is False, so they exist only while the form is active. Items are looked up again by their
    ''' Name strings, so the names set here must match those in the removal branch and in
    ''' tsmBuscar_Click.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        On Error Resume Next
        With ts
            If (Visible = True) Then
                'Nuevo
                tsb = New System.Windows.Forms.ToolStripButton
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = My.Resources.nuevo24
                ' Each toolbar button is wired to the same handler as its menu item, so both paths
                ' go through the same permission checks.
                AddHandler tsb.Click, AddressOf Me.tsmNuevo_Click
                .Items.Add(tsb)
                tsmNuevo.Image = My.Resources.nuevo24

                'Separador
                tsbSep = New System.Windows.Forms.ToolStripSeparator
                tsbSep.Name = "tsbSep1"
                .Items.Add(tsbSep)

                tsb = New System.Windows.Forms.ToolStripButton
                tsb.Name = "tsbModificar"
                tsb.Text = "Modificar"
                tsb.Image = My.Resources.modificar24
                AddHandler tsb.Click, AddressOf Me.tsmModificar_Click
                .Items.Add(tsb)
                tsmModificar.Image = My.Resources.modificar24

                tsb = New System.Windows.Forms.ToolStripButton
                tsb.Name = "tsbEliminar"
                tsb.Text = "Eliminar"
                tsb.Image = My.Resources.eliminar24
                AddHandler tsb.Click, AddressOf Me.tsmEliminar_Click
                .Items.Add(tsb)
                tsmEliminar.Image = My.Resources.eliminar24

                'Separador
                tsbSep = New System.Windows.Forms.ToolStripSeparator
                tsbSep.Name = "tsbSep2"
                .Items.Add(tsbSep)

                'Buscar
                tsb = New System.Windows.Forms.ToolStripButton
                tsb.Name = "tsbBuscar"
                tsb.Text = "Buscar"
                tsb.Image = My.Resources.buscar24
                ' The button is rebuilt on every activation, so it starts checked to match the
                ' current visibility of grp.
                tsb.Checked = grp.Visible
                AddHandler tsb.Click, AddressOf Me.tsmBuscar_Click
                .Items.Add(tsb)
                tsmBuscar.Image = My.Resources.buscar24

                'Separador
                tsbSep = New System.Windows.Forms.ToolStripSeparator
                tsbSep.Name = "tsbSep3"
                .Items.Add(tsbSep)

                'Imprimir
                tsb = New System.Windows.Forms.ToolStripButton
                tsb.Name = "tsbImprimir"
                tsb.Text = "Imprimir"
                tsb.Image = My.Resources.imprimir24
                AddHandler tsb.Click, AddressOf Me.tsmImprimir_Click
                .Items.Add(tsb)
                tsmImprimir.Image = My.Resources.imprimir24

                'Separador
                tsbSep = New System.Windows.Forms.ToolStripSeparator
                tsbSep.Name = "tsbSep4"
                .Items.Add(tsbSep)

                'Cerrar
                tsb = New System.Windows.Forms.ToolStripButton
                tsb.Name = "tsbCerrar"
                tsb.Text = "Cerrar"
                tsb.Image = My.Resources.cerrar24
                ' Cerrar has no Handles clause on a menu item; tsmCerrar_Click is wired only
                ' through this button.
                AddHandler tsb.Click, AddressOf Me.tsmCerrar_Click
                .Items.Add(tsb)
                ' Points tsb back at Buscar so frm_Resize reads that button's Checked state
                ' instead of the last button created.
                tsb = .Items("tsbBuscar")
            Else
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
            tsmSalir.Image = My.Resources.salir24
        End With
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Losing focus removes this form's buttons and clears frmActivo, and frm_Activated rebuilds
    ''' them, so the two handlers must stay symmetric.
    ''' </summary>
    Private Sub frm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        VisibleMenu(False)
        frmActivo = Nothing
    End Sub

    ''' <summary>
    ''' Sets frmActivo to this form and rebuilds its buttons each time it gains focus.
    ''' </summary>
    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ts.Visible = True
        frmActivo = Me
        VisibleMenu(True)
    End Sub

    ''' <summary>
    ''' Maximizes the form and hides the cod_ter column. The column still holds each row's code,
    ''' which Modificar, Eliminar and f_blnCargoActual read from the current row.
    ''' </summary>
    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error Resume Next
        btnBuscar.Image = My.Resources.buscar16
        On Error GoTo 0
        Me.WindowState = FormWindowState.Maximized
        'Columna con el código del tercero
        With dgvPersonal
            .Columns("cod_ter").Visible = False
            ' Keeps the designer-defined columns that BuscarRegistro fills by name.
            .AutoGenerateColumns = False
        End With
        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' First permission check when the form is displayed: it closes at once if select permission is
    ''' missing.
    ''' </summary>
    Private Sub frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ts.Visible = True
        txtIdentificacion.Focus()
        'Caja de herramientas
        With f_ActBarraGeneral(f_Permiso("Seleccionar", PERMISOS, g_strConexion, dgvPersonal), ts, tsmRegistro, dgvPersonal)
            'Se verifica si se tiene permisos de consulta.
            If (.PermisoSelect = False) Then
                Me.Close()
            End If
        End With
        Me.WindowState = FormWindowState.Maximized
    End Sub

    ''' <summary>
    ''' After the insert check, opens the registration form in create mode with g_blnEditando False,
    ''' then rechecks select permission once the dialog closes. The grid is not reloaded here, so a
    ''' new assignment appears only after another search.
    ''' </summary>
    Private Sub tsmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        'Verificar permisos
        With f_ActBarraGeneral(f_Permiso("Insertar", PERMISOS, g_strConexion, dgvPersonal), ts, tsmRegistro, dgvPersonal)
            If (.PermisoInsert = True) Then
                g_blnEditando = False
                ' Uses the default instance of frmAsignacionLaboralRegistro, the same one
                ' Modificar preloads.
                Dim frm As frmAsignacionLaboralRegistro = frmAsignacionLaboralRegistro
                Dim intCantidad As Integer = dgvPersonal.RowCount
                frm.ShowDialog()
                With f_ActBarraGeneral(f_Permiso("Seleccionar", PERMISOS, g_strConexion, dgvPersonal), ts, tsmRegistro, dgvPersonal)
                    'Se verifica si se tiene permisos de consulta.
                    If (.PermisoSelect = False) Then
                        Me.Close()
                    End If
                End With
            End If
        End With
    End Sub

    ''' <summary>
    ''' Converts any value to text and doubles its single quotes, so ab'c becomes ab''c and can sit
    ''' between quotes in the SQL built here. Convert.ToString turns Nothing into an empty string.
    ''' </summary>
    Private Function f_strLiteral(ByVal valor As Object) As String
        Return Replace(Convert.ToString(valor), "'", "''")
    End Function

    ''' <summary>
    ''' Counts car_actual='S' rows in thu_tercero_cargo for the person in the current grid row; True
    ''' means they already hold a current position. An aggregate count without grouping returns one
    ''' row, so a count of zero yields False.
    ''' </summary>
    Private Function f_blnCargoActual() As Boolean
        'Variables locales
        Dim dtaTabla As DataTable
        'Verificar que el tercero tenga cargo actual,
        ' no se permiten dos cargos actuales
        '---
        dtaTabla = f_dtDataTable("SELECT count(car_actual) as totalActual FROM thu_tercero_cargo " & _
                                "WHERE cod_ter='" & f_strLiteral(dgvPersonal.Rows(dgvPersonal.CurrentRow.Index).Cells.Item("cod_ter").Value) & "' AND " & _
                                "car_actual='S'", g_strConexion)
        If dtaTabla.Rows.Count = 0 Then
            Return False
        Else
            If f_dblNulo(dtaTabla.Rows(0).Item("totalActual")) = 0 Then
                Return False
            Else
                If dtaTabla.Rows(0).Item("totalActual") > 0 Then
                    Return True
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Reads the selected assignment again from view_thu_tercero_cargo by cod_ter and
    ''' ide_tercero_cargo, preloads the registration form, and opens it modally in edit mode with
    ''' g_blnEditando True. It exits silently without update permission or when the row is no longer
    ''' found. Errors jump to L2 and are reported by f_blnError.
    ''' </summary>
    Private Sub tsmModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        'Variables locales
        Dim dtaTabla As DataTable
        '---
        On Error GoTo L2
        'Verificar permisos
        With f_ActBarraGeneral(f_Permiso("actualizar", PERMISOS, g_strConexion, dgvPersonal), ts, tsmRegistro, dgvPersonal)
            If (.PermisoUpdate = False) Then Exit Sub
            dtaTabla = f_dtDataTable("SELECT * FROM view_thu_tercero_cargo WHERE " & _
                                     "cod_ter='" & f_strLiteral(dgvPersonal.Rows(dgvPersonal.CurrentRow.Index).Cells.Item("cod_ter").Value) & "' AND " & _
                                     "ide_tercero_cargo='" & f_strLiteral(dgvPersonal.Rows(dgvPersonal.CurrentRow.Index).Cells.Item("ide_tercero_cargo").Value) & "' AND " & _
                                     "(est_tercero='1' OR est_tercero='2')", g_strConexion)
            If dtaTabla.Rows.Count = 0 Then Exit Sub
            With frmAsignacionLaboralRegistro
                g_blnEditando = True
                ' The suffix is appended to the default instance's current title.
                .Text &= " (modificando)"
                .btnCrearCargos.Enabled = False
                .lblFechaIngreso.Text = "Fecha ingreso asignación laboral actual:"
                .lblFechaEgreso.Text = "Fecha egreso asignación laboral actual:"

                .rbtCargoActualNo.Enabled = True

                'Realizar búsqueda
                .txtNITTercero.Enabled = False
                ActDes(.txtNombreTercero, False, Nothing, "Vacio", "Vacio")
                'Cargar datos
                .txtNITTercero.Text = dtaTabla.Rows(0).Item("nit_ter")
                .m_IdeTerceroCargo = dtaTabla.Rows(0).Item("ide_tercero_cargo")
                .txtCodigoTercero.Text = dtaTabla.Rows(0).Item("cod_ter")
                .txtNombreTercero.Text = dtaTabla.Rows(0).Item("nom_ter")
                .mskFechaIngreso.Text = f_strFechaDevolverMSK(dtaTabla.Rows(0).Item("fec_ingreso"), "dd/MM/yyyy")

                .mskFechaEgreso.Text = f_strFechaDevolverMSK(dtaTabla.Rows(0).Item("fec_egreso"), "dd/MM/yyyy")


                .txtValorSalario.Text = Format(dtaTabla.Rows(0).Item("sal_basico"), "N2")
                .txtCodigoCargo.Text = dtaTabla.Rows(0).Item("cod_cargo")
                ' BuscarCargo is called only after txtCodigoCargo is set, so it works from the
                ' loaded position code.
                .BuscarCargo()

                ' Each combo is positioned by passing it to f_intEncontrarObjetoLista together
                ' with the code stored in the row.
                f_intEncontrarObjetoLista(.cboCentroCosto, dtaTabla.Rows(0).Item("cod_centro_costo"), 0)
                f_intEncontrarObjetoLista(.cboSeccion, dtaTabla.Rows(0).Item("ide_seccion"), 0)
                f_intEncontrarObjetoLista(.cboJefeActual, dtaTabla.Rows(0).Item("cod_tercero_jefe_actual"), 0)

                ' An exit date that is already stored and valid locks the exit-date field.
                If IsDate(f_strFechaDevolverMSK(dtaTabla.Rows(0).Item("fec_egreso"), "dd/MM/yyyy")) = True Then
                    .mskFechaEgreso.Enabled = False
                End If
                ' m_esActual keeps the loaded flag in upper case, the same value the Select below
                ' switches on.
                .m_esActual = dtaTabla.Rows(0).Item("car_actual").ToString.ToUpper
                Select Case dtaTabla.Rows(0).Item("car_actual").ToString.ToUpper
                    Case "S" : .rbtCargoActualSi.Checked = True
                    ' For a non-current assignment, the current-position group is enabled only
                    ' when the person has no other current assignment. In that case the exit date
                    ' is also re-enabled, which prevents a second current position from being set.
                    Case "N" : .rbtCargoActualNo.Checked = True
                        'Activar grupo cargo actual
                        'Verificar que el tercero tenga cargo actual
                        If f_blnCargoActual() = True Then
                            .grpCargoActual.Enabled = False
                        Else
                            .grpCargoActual.Enabled = True
                            .mskFechaEgreso.Enabled = True
                        End If
                End Select

                ' Tenure is measured from the entry date to now and is followed by today's date in
                ' dd/MM/yyyy.
                .lblTiempo.Text = f_dtmDiferenciaFechas(dtaTabla.Rows(0).Item("fec_ingreso"), Now, Procedimientos_Rey.ResultadoDiferenciaFecha.Todo, False, "dd/MM/yyyy", True) & _
                                ".  Hoy es «" & Format(Now, "dd/MM/yyyy") & "»"

                .ShowDialog()
            End With
            With f_ActBarraGeneral(f_Permiso("Seleccionar", PERMISOS, g_strConexion, dgvPersonal), ts, tsmRegistro, dgvPersonal)
                'Se verifica si se tiene permisos de consulta.
                If (.PermisoSelect = False) Then
                    Me.Close()
                End If
            End With
        End With
        Exit Sub
L2:
        f_blnError("")
    End Sub

    Private Sub tsmCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Deletes the selected assignment only after several gates: a non-empty grid, delete
    ''' permission, the row being a current position, and no nom_generar_nomina rows for its
    ''' ide_tercero_cargo. The user must then answer Yes. Errors go to L0, which calls
    ''' DeshacerTransaccion on g_Tran when f_blnError returns True.
    ''' </summary>
    Private Sub tsmEliminar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        On Error GoTo L0
        'Verificar si hay registros
        If dgvPersonal.RowCount = 0 Then Exit Sub
        'Verificar permisos
        With f_ActBarraGeneral(f_Permiso("delete", PERMISOS, g_strConexion, dgvPersonal), ts, tsmRegistro, dgvPersonal)
            If (.PermisoDelete = False) Then Exit Sub
            With dgvPersonal
                ' The comparison uses upper-cased text, so both 'n' and 'N' are refused.
                If .Rows(.CurrentRow.Index).Cells("car_actual").Value.ToString.ToUpper = "N" Then
                    MessageBox.Show("El cargo no puede ser eliminado.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return
                End If
                'Verificar que no sea un dato generado y aprobado
                If f_blnEncontrado("nom_generar_nomina", ("ide_tercero_cargo='" & _
                                                           f_strLiteral(.Rows(.CurrentRow.Index).Cells("ide_tercero_cargo").Value) & "'"), _
                                                            "ide_tercero_cargo", g_strConexion) = True Then
                    MessageBox.Show("La asignación laboral no puede ser eliminada porque ya ha sido generada en la nómina.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return
                End If

                ' DefaultButton2 makes No the default, so pressing Enter cancels the delete.
                If MsgBox("Desea eliminar el registro seleccionado.", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp) = MsgBoxResult.No Then
                    Exit Sub
                End If
                'Eliminar datos
                g_Tran = cn.BeginTransaction
                f_intSQL("DELETE FROM thu_tercero_cargo WHERE cod_ter ='" & _
                         f_strLiteral(.Rows(.CurrentRow.Index).Cells("cod_ter").Value) & "' AND " & _
                         "ide_tercero_cargo='" & _
                         f_strLiteral(.Rows(.CurrentRow.Index).Cells("ide_tercero_cargo").Value) & "' ", _
                         cn, g_Tran)

                g_Tran.Commit()
                ' The grid row is removed only after the commit, so a failed delete leaves the
                ' grid as it was.
                .Rows.RemoveAt(.CurrentRow.Index)
            End With
            'Caja de herramientas
            With f_ActBarraGeneral(f_Permiso("Seleccionar", PERMISOS, g_strConexion, dgvPersonal), ts, tsmRegistro, dgvPersonal)
                'Se verifica si se tiene permisos de consulta.
                If (.PermisoSelect = False) Then
                    Me.Close()
                End If
            End With
        End With
        Exit Sub
L0:
        If f_blnError("") Then
            DeshacerTransaccion(g_Tran)
        End If
    End Sub

    ''' <summary>
    ''' Loads ASIGNACION_LABORAL.rpt from the Reportes folder beside the executable. It sets the
    ''' entidad and informacion formulas to the global values wrapped in single quotes as string
    ''' literals, and supplies a fresh run of m_strSQL as the data. The report therefore lists the
    ''' last search's filter re-read from the database.
    ''' </summary>
    Private Sub tsmImprimir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmImprimir.Click
        On Error GoTo L0
        'Verificar permisos
        With f_ActBarraGeneral(f_Permiso("Seleccionar", PERMISOS, g_strConexion, dgvPersonal), ts, tsmRegistro, dgvPersonal)
            'Se verifica si se tiene permisos de consulta.
            If (.PermisoSelect = False) Then Me.Close() : Exit Sub
            'Permisos aprovados
            With frmReporteNet
                .g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\ASIGNACION_LABORAL.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
                .g_Reporte.DataDefinition.FormulaFields("entidad").Text = "'" & g_strNombreEntidad & "'"
                .g_Reporte.DataDefinition.FormulaFields("informacion").Text = "'" & g_strInformacion & "'"
                .g_Reporte.SetDataSource(f_dtDataTable(m_strSQL, g_strConexion))
                .Text = "Talento humano"
                .ShowDialog()
            End With

        End With
        Exit Sub
L0:
        f_blnError("")
    End Sub

    ''' <summary>
    ''' Toggles grp and mirrors the new state on both the toolbar button and the menu item.
    ''' tsb.Checked must be set before frm_Resize is called, because frm_Resize hides grp and shows
    ''' it again only when tsb is checked.
    ''' </summary>
    Private Sub tsmBuscar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmBuscar.Click
        grp.Visible = Not (grp.Visible)
        tsb = ts.Items("tsbBuscar")
        tsb.Checked = grp.Visible
        tsmBuscar.Checked = grp.Visible
        frm_Resize(Me, New EventArgs)
        txtNombre.Focus()
    End Sub

    ''' <summary>
    ''' Closes mdiMenu, not only this form.
    ''' </summary>
    Private Sub tsmSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        mdiMenu.Close()
    End Sub

    ''' <summary>
    ''' Shows the one-based position; for example, the third of 120 rows reads Registro: 3 de 120.
    ''' </summary>
    Private Sub dgvPersonal_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPersonal.CellEnter
        stbRegistroXdeY.Text = "Registro: " & FormatNumber(dgvPersonal.CurrentRow.Index + 1, 0) & _
        " de " & FormatNumber(dgvPersonal.RowCount, 0)
    End Sub

    Private Sub dgvPersonal_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvPersonal.Leave
        stbRegistroXdeY.Text = ""
    End Sub
End Class
