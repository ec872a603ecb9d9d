''' <summary>
''' Lists the payroll liquidations stored for a chosen section and period, and lets the user delete
''' a period's liquidation, open the registration dialog for a new one, or build a printable payroll
''' grid. The constructor loads the section combo, and choosing a section fills the period combo;
''' the search button checks both combos before the grid is bound. The MDI toolstrip `ts` is shared,
''' so toolbar buttons are built on every activation and disposed on every deactivation, with the
''' field `tsb` left on the Buscar button so layout code can read its checked state. Printing must
''' run three steps in order: build the concept columns, fill one row per employee by those column
''' names, then append a totals row. Most actions re-check permissions through `f_ActBarraGeneral`
''' and close the form when selecting is no longer allowed.
''' </summary>
Public Class frmLiquidarNomina

    ''' <summary>
    ''' Set to True only at the end of the first Shown event. Activated reads it so that the
    ''' permission re-check is skipped on the first activation, which comes before Shown, where
    ''' Shown does that check itself.
    ''' </summary>
    Private m_blnMostrado As Boolean
    ''' <summary>
    ''' Holds the last SELECT built by Buscar_Nomina_Luquidar for the main grid.
    ''' </summary>
    Private m_strSQL As String
    Private m_strReporte As String

    ''' <summary>
    ''' Reassigned to each toolbar button as VisibleMenu builds it. Clicks are wired with AddHandler
    ''' rather than through WithEvents. frm_Resize and Buscar read and set its Checked state to
    ''' decide whether the search panel takes space.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    ''' <summary>
    ''' Scratch reference for each separator while VisibleMenu adds it to the strip.
    ''' </summary>
    Private tsbSep As ToolStripSeparator

    ''' <summary>
    ''' Doubles every single quote so a value can sit inside a quoted SQL literal, for example
    ''' O'Neil becomes O''Neil. Convert.ToString turns Nothing or DBNull into an empty string, so
    ''' the result is never Nothing.
    ''' </summary>
    Private Function SqlTexto(ByVal valor As Object) As String
        Return Convert.ToString(valor).Replace("'", "''")
    End Function

    Private Sub Buscar_Nomina_Luquidar()
        ' No period means no query. This also makes the refresh calls after Nuevo and Eliminar do
        ' nothing when the period combo is empty.
        If cboPeriodo.Text = "" Then Exit Sub
        m_strSQL = "SELECT * FROM view_nom_liquidar_nomina "
        If cboPeriodo.Text <> "" Then
            ' Filters by both the selected period and the selected section, using the ids that
            ' ItemData returns for the selected entries, not the visible text.
            m_strSQL &= "WHERE ide_periodo ='" & SqlTexto(ItemData(cboPeriodo, cboPeriodo.SelectedIndex)) & "'" & _
                        " AND ide_seccion ='" & SqlTexto(ItemData(cboSeccion, cboSeccion.SelectedIndex)) & "'" & _
                        "ORDER BY nom_tercero"
            m_strReporte = "{view_nom_nomina.ide_periodo} LIKE '" & ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "*'"
        End If
        With dgvNomina
            ' The DataSet's table is named "c", and DataMember has to name that same table for the
            ' grid to show it.
            .DataSource = f_dsDataSet(m_strSQL, "c", Variables.cn, Nothing)
            .DataMember = "c"
        End With
        f_blnError()

    End Sub

    ''' <summary>
    ''' Friend, so code elsewhere in the assembly can start a search. Section is checked before
    ''' period, and focus goes to the first empty combo.
    ''' </summary>
    Friend Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        On Error GoTo terror
        If cboSeccion.Text = "" Then
            MsgBox("Debe seleccionar la sección.", MsgBoxStyle.Information, g_strApp)
            cboSeccion.Focus()
            Exit Sub
        End If
        If cboPeriodo.Text = "" Then
            MsgBox("Debe seleccionar el periodo.", MsgBoxStyle.Information, g_strApp)
            cboPeriodo.Focus()
            Exit Sub
        End If
        Call Buscar_Nomina_Luquidar()
        ' Runs after loading so the toolbar state reflects the new rows. If select permission is
        ' gone, the form closes.
        If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.LIQUIDAR_NOMINA, g_strConexion, dgvNomina), ts, tsmRegistro, dgvNomina).PermisoSelect = False Then
            Close()
        End If
' Execution falls into this label on success as well, so f_blnError runs after every search, not
' only after an error.
terror:
        f_blnError()

    End Sub

    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The toolstrip is shared with other forms, so it is hidden when this form closes. Dispose
        ' then releases the form once it is closed.
        ts.Visible = False
        Me.Dispose()
    End Sub


    Private Sub frm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize


        ' Also lets layout continue when the Buscar button has not been built yet and `tsb` is
        ' still Nothing.
        On Error Resume Next

        With grp
            .Top = 0
            ' Centres the search panel horizontally. The division yields a Double that is rounded
            ' to the Integer Left. For example, a client width of 1001 and a panel width of 400
            ' give 300.5, which rounds to even, 300.
            .Left = Me.ClientRectangle.Width / 2 - .Width / 2
            .Visible = False
        End With

        ' tsb points at whichever button was assigned to it last. VisibleMenu and
        ' tsmBuscar_Click both leave it on tsbBuscar.
        If tsb.Checked = False Then
            With dgvNomina
                .SetBounds(0, 0, Me.ClientRectangle.Width, Me.ClientRectangle.Height)
            End With
            Exit Sub
        End If

        ' When the Buscar button is checked the panel shows at the top, and the grid starts 4
        ' pixels below it. For example, a client height of 600 and a panel height of 80 give a
        ' grid top of 84 and a grid height of 516.
        grp.Visible = True

        With dgvNomina
            .SetBounds(0, grp.Height + 4, Me.ClientRectangle.Width, Me.ClientRectangle.Height - grp.Height - 4)
        End With
    End Sub

    ''' <summary>
    ''' Builds or tears down this form's buttons on the shared strip. The True branch adds Nuevo,
    ''' Eliminar, Buscar, Imprimir and Cerrar with a separator between each pair, and routes each
    ''' click to the same handler as the matching menu item. The False branch disposes the items by
    ''' name.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        ' Lets each disposal and image assignment go ahead even if an earlier statement raises,
        ' for example when a name lookup finds no item.
        On Error Resume Next


        With ts
            If Visible = True Then

                ' Nuevo
                tsb = New ToolStripButton
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = My.Resources.Recursos.nuevo24
                AddHandler tsb.Click, AddressOf tsmNuevo_Click
                .Items.Add(tsb)
                tsmNuevo.Image = My.Resources.Recursos.nuevo24

                ' Separador
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep1"
                .Items.Add(tsbSep)

                ' Eliminar
                tsb = New ToolStripButton
                tsb.Name = "tsbEliminar"
                tsb.Text = "Eliminar"
                tsb.Image = My.Resources.Recursos.eliminar24
                AddHandler tsb.Click, AddressOf tsmEliminar_Click
                .Items.Add(tsb)
                tsmEliminar.Image = My.Resources.Recursos.eliminar24

                ' Separador
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep2"
                .Items.Add(tsbSep)

                ' Buscar
                tsb = New ToolStripButton
                tsb.Name = "tsbBuscar"
                tsb.Text = "Buscar"
                tsb.Image = My.Resources.Recursos.buscar24
                ' The Buscar button starts checked exactly when the search panel is showing, so
                ' the toggle state survives being rebuilt on re-activation.
                tsb.Checked = grp.Visible
                AddHandler tsb.Click, AddressOf tsmBuscar_Click
                .Items.Add(tsb)
                tsmBuscar.Image = My.Resources.Recursos.buscar24

                ' Separador
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep3"
                .Items.Add(tsbSep)

                ' Imprimir
                tsb = New ToolStripButton
                tsb.Name = "tsbImprimir"
                tsb.Text = "Imprimir"
                tsb.Image = My.Resources.Recursos.imprimir24
                AddHandler tsb.Click, AddressOf tsmImprimir_Click
                .Items.Add(tsb)
                tsmImprimir.Image = My.Resources.Recursos.imprimir24

                ' Separador
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep4"
                .Items.Add(tsbSep)

                ' Cerrar
                tsb = New ToolStripButton
                tsb.Name = "tsbCerrar"
                tsb.Text = "Cerrar"
                tsb.Image = My.Resources.Recursos.cerrar24
                AddHandler tsb.Click, AddressOf tsmCerrar_Click
                .Items.Add(tsb)
                ' Leaves `tsb` on the Buscar button so frm_Resize and Buscar act on it rather than
                ' on Cerrar, the last button created.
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

            tsmSalir.Image = My.Resources.Recursos.salir24
        End With

    End Sub

    Private Sub frm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ' Removes this form's buttons from the shared strip and clears the global active-form
        ' reference, so another form can put up its own buttons.
        Call VisibleMenu(False)
        frmActivo = Nothing
    End Sub

    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ts.Visible = True
        frmActivo = Me

        ' Rebuilds the buttons on every activation because deactivation disposed them.
        Call VisibleMenu(True)

        ' Only after the first Shown. On first display Activated fires before Shown, and Shown
        ' does the check itself.
        If m_blnMostrado Then
            If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.LIQUIDAR_NOMINA, g_strConexion, dgvNomina), ts, tsmRegistro, dgvNomina).PermisoSelect = False Then
                Me.Close()
            End If
        End If

    End Sub

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Only the image assignment is shielded. `On Error GoTo 0` restores normal errors, so a
        ' missing column name below would raise.
        On Error Resume Next
        btnBuscar.Image = My.Resources.Recursos.buscar16
        On Error GoTo 0
        With Me
            .WindowState = FormWindowState.Maximized
            With .dgvNomina
                ' Hidden columns still hold their values: tsmEliminar reads per_cerrado and
                ' ide_periodo from the current row.
                .Columns("ide_nomina").Visible = False
                .Columns("per_cerrado").Visible = False
                .Columns("cod_tercero").Visible = False
                .Columns("ide_periodo").Visible = False
                ' Turning off auto-generation keeps the grid to its designed columns when the
                ' DataSet is bound later.
                .AutoGenerateColumns = False
            End With
        End With
    End Sub

    Private Sub frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        ts.Visible = True
        ' Lays out again now that the toolbar is visible, so the grid and panel fit the current
        ' Buscar state.
        Call frm_Resize(Me, New System.EventArgs)
        ' First permission check for this form. If select is not allowed, the form closes before
        ' it is used.
        If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.LIQUIDAR_NOMINA, g_strConexion, dgvNomina), ts, tsmRegistro, dgvNomina).PermisoSelect = False Then
            Me.Close()
        End If
        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True

    End Sub

    Public Sub Cerrar()
        Close()
    End Sub

    ''' <summary>
    ''' Same toggle as tsmBuscar_Click, but guards against `tsb` still being Nothing and does not
    ''' move focus.
    ''' </summary>
    Public Sub Buscar()
        grp.Visible = Not grp.Visible
        If tsb IsNot Nothing Then tsb.Checked = grp.Visible
        Call frm_Resize(Me, New System.EventArgs)
    End Sub

    Public Sub Salir()
        mdinomina.Close()
    End Sub

    Sub tsmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        ' Stops silently when insert is not allowed.
        If f_ActBarraGeneral(f_Permiso("Insertar", Variables.LIQUIDAR_NOMINA, g_strConexion, dgvNomina), ts, tsmRegistro, dgvNomina).PermisoInsert = False Then Exit Sub
        ' Cleared before the registration dialog opens, marking the operation as a new record
        ' rather than an edit.
        g_blnEditando = False
        With frmLiquidarNominaRegistro
            ' The grid is reloaded only when the dialog returns OK, and the reload needs a period
            ' to be selected.
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Call Buscar_Nomina_Luquidar()
            End If
        End With
        If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.LIQUIDAR_NOMINA, g_strConexion, dgvNomina), ts, tsmRegistro, dgvNomina).PermisoSelect = False Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Wired only through AddHandler to the toolbar's Cerrar button, so it has no Handles clause.
    ''' </summary>
    Private Sub tsmCerrar_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Close()
    End Sub

    Private Sub tsmEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        On Error GoTo terror
        With dgvNomina
            ' Nothing to delete on an empty grid, and CurrentRow would not point at a row.
            If .RowCount = 0 Then Exit Sub
            If f_ActBarraGeneral(f_Permiso("delete", Variables.LIQUIDAR_NOMINA, g_strConexion, dgvNomina), ts, tsmRegistro, dgvNomina).PermisoDelete = False Then Exit Sub
            ' A payroll whose per_cerrado flag is "S" cannot be deleted.
            If dgvNomina.Item("per_cerrado", dgvNomina.CurrentRow.Index).Value = "S" Then
                MsgBox("La nómina no se puede eliminar, por que ya fue cancelada.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If
            ' DefaultButton2 makes No the default answer, so pressing Enter does not delete.
            If MsgBox("Desea eliminar la nómina generada.", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, g_strApp) = MsgBoxResult.No Then
                Exit Sub
            End If
            g_Tran = cn.BeginTransaction
            ' Filters by period alone, so every row of that period in nom_liquidar_nomina is
            ' deleted, whatever the section.
            f_intSQL("DELETE FROM nom_liquidar_nomina WHERE ide_periodo ='" & SqlTexto(dgvNomina.Item("ide_periodo", dgvNomina.CurrentRow.Index).Value) & "'", cn, g_Tran)
            g_Tran.Commit()
            Call Buscar_Nomina_Luquidar()
            If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.LIQUIDAR_NOMINA, g_strConexion, dgvNomina), ts, tsmRegistro, dgvNomina).PermisoSelect = False Then
                Me.Close()
                Exit Sub
            End If
        End With
' Reached on success too. The transaction is rolled back only when f_blnError reports an error.
terror:
        If f_blnError() Then
            Call DeshacerTransaccion(g_Tran)
        End If
    End Sub

    ''' <summary>
    ''' Adds one column per concept used in the selected period, read from a grouped view, named
    ''' prefix_id and titled with the lowercased concept name. For example, an incentive with id 3
    ''' becomes column "incentivo_3". Columns follow this order: earnings (retroactivo, incentivo,
    ''' auxilio, bonificacion, horasextras, primas, vacaciones), then val_devengado, then deductions
    ''' (deduccion, descuento), then net_pagado. Asignar_Nomina_Grilla and Totalizar_Nomina address
    ''' cells by these names, so this must run first.
    ''' </summary>
    Private Sub Crear_Estructura_Grilla(ByVal dgv As System.Windows.Forms.DataGridView)
        Dim dt As DataTable
        Dim i As Integer
        Dim str_campo As String
        ' GROUP BY gives one row per distinct concept id and name, so a concept shared by many
        ' employees produces a single column.
        dt = f_dtDataTable("SELECT ide_retroactivo, nom_retroactivo FROM view_nom_tercero_novedad_retroactivo_sueldo WHERE ide_periodo ='" & SqlTexto(ItemData(cboPeriodo)) & "' GROUP BY ide_retroactivo, nom_retroactivo", g_strConexion)
        For i = 0 To dt.Rows.Count - 1
            With dgv
                str_campo = "retroactivo_" & dt.Rows.Item(i)("ide_retroactivo")
                .Columns.Add(str_campo, dt.Rows.Item(i)("nom_retroactivo").ToString.ToLower)
                .Columns.Item(str_campo).Width = 130
                .Columns.Item(str_campo).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns.Item(str_campo).DefaultCellStyle.Format = "N0"
            End With
        Next
        dt = f_dtDataTable("SELECT ide_incentivo, nom_incentivo FROM view_nom_tercero_novedad_incentivo WHERE ide_periodo ='" & SqlTexto(ItemData(cboPeriodo)) & "' GROUP BY ide_incentivo, nom_incentivo", g_strConexion)
        For i = 0 To dt.Rows.Count - 1
            With dgv
                str_campo = "incentivo_" & dt.Rows.Item(i)("ide_incentivo")
                .Columns.Add(str_campo, dt.Rows.Item(i)("nom_incentivo").ToString.ToLower)
                .Columns.Item(str_campo).Width = 130
                .Columns.Item(str_campo).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns.Item(str_campo).DefaultCellStyle.Format = "N0"
            End With
        Next
        dt = f_dtDataTable("SELECT ide_auxilio, nom_auxilio FROM view_nom_tercero_novedad_auxilio WHERE ide_periodo ='" & SqlTexto(ItemData(cboPeriodo)) & "' GROUP BY ide_auxilio, nom_auxilio", g_strConexion)
        For i = 0 To dt.Rows.Count - 1
            With dgv
                str_campo = "auxilio_" & dt.Rows.Item(i)("ide_auxilio")
                .Columns.Add(str_campo, dt.Rows.Item(i)("nom_auxilio").ToString.ToLower)
                .Columns.Item(str_campo).Width = 130
                .Columns.Item(str_campo).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns.Item(str_campo).DefaultCellStyle.Format = "N0"
            End With
        Next

        dt = f_dtDataTable("SELECT ide_bonificacion, nom_bonificacion FROM view_nom_tercero_novedad_bonificacion WHERE ide_periodo ='" & SqlTexto(ItemData(cboPeriodo)) & "' GROUP BY ide_bonificacion, nom_bonificacion", g_strConexion)
        For i = 0 To dt.Rows.Count - 1
            With dgv
                str_campo = "bonificacion_" & dt.Rows.Item(i)("ide_bonificacion")
                .Columns.Add(str_campo, dt.Rows.Item(i)("nom_bonificacion").ToString.ToLower)
                .Columns.Item(str_campo).Width = 130
                .Columns.Item(str_campo).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns.Item(str_campo).DefaultCellStyle.Format = "N0"
            End With
        Next

        dt = f_dtDataTable("SELECT ide_horasextras, nom_horasextras FROM view_nom_tercero_novedad_horasextras WHERE ide_periodo ='" & SqlTexto(ItemData(cboPeriodo)) & "' GROUP BY ide_horasextras, nom_horasextras", g_strConexion)
        For i = 0 To dt.Rows.Count - 1
            With dgv
                str_campo = "horasextras_" & dt.Rows.Item(i)("ide_horasextras")
                .Columns.Add(str_campo, dt.Rows.Item(i)("nom_horasextras").ToString.ToLower)
                .Columns.Item(str_campo).Width = 130
                .Columns.Item(str_campo).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns.Item(str_campo).DefaultCellStyle.Format = "N0"
            End With
        Next

        dt = f_dtDataTable("SELECT ide_novedad_primas, nom_aporte_primaservicios FROM view_nom_tercero_novedad_primas WHERE ide_periodo ='" & SqlTexto(ItemData(cboPeriodo)) & "' GROUP BY ide_novedad_primas, nom_aporte_primaservicios", g_strConexion)
        For i = 0 To dt.Rows.Count - 1
            With dgv
                str_campo = "primas_" & dt.Rows.Item(i)("ide_novedad_primas")
                .Columns.Add(str_campo, dt.Rows.Item(i)("nom_aporte_primaservicios").ToString.ToLower)
                .Columns.Item(str_campo).Width = 130
                .Columns.Item(str_campo).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns.Item(str_campo).DefaultCellStyle.Format = "N0"
            End With
        Next

        dt = f_dtDataTable("SELECT ide_novedad_vacaciones, nom_aporte_vacaciones FROM view_nom_tercero_novedad_vacaciones WHERE ide_periodo ='" & SqlTexto(ItemData(cboPeriodo)) & "' GROUP BY ide_novedad_vacaciones, nom_aporte_vacaciones", g_strConexion)
        For i = 0 To dt.Rows.Count - 1
            With dgv
                str_campo = "vacaciones_" & dt.Rows.Item(i)("ide_novedad_vacaciones")
                .Columns.Add(str_campo, dt.Rows.Item(i)("nom_aporte_vacaciones").ToString.ToLower)
                .Columns.Item(str_campo).Width = 130
                .Columns.Item(str_campo).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns.Item(str_campo).DefaultCellStyle.Format = "N0"
            End With
        Next
        With dgv
            ' Gross pay column, placed after every earning concept and before the deduction
            ' concepts.
            .Columns.Add("val_devengado", "Salario Devengado")
            .Columns.Item("val_devengado").Width = 130
            .Columns.Item("val_devengado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns.Item("val_devengado").DefaultCellStyle.Format = "N0"
        End With

        dt = f_dtDataTable("SELECT ide_deduccion, nom_deduccion FROM view_nom_tercero_novedad_deduccion WHERE ide_periodo ='" & SqlTexto(ItemData(cboPeriodo)) & "' GROUP BY ide_deduccion, nom_deduccion", g_strConexion)
        For i = 0 To dt.Rows.Count - 1
            With dgv
                str_campo = "deduccion_" & dt.Rows.Item(i)("ide_deduccion")
                .Columns.Add(str_campo, dt.Rows.Item(i)("nom_deduccion").ToString.ToLower)
                .Columns.Item(str_campo).Width = 130
                .Columns.Item(str_campo).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns.Item(str_campo).DefaultCellStyle.Format = "N0"
            End With
        Next
        dt = f_dtDataTable("SELECT ide_descuento, nom_descuento FROM view_nom_tercero_novedad_descuento WHERE ide_periodo ='" & SqlTexto(ItemData(cboPeriodo)) & "' GROUP BY ide_descuento, nom_descuento", g_strConexion)
        For i = 0 To dt.Rows.Count - 1
            With dgv
                str_campo = "descuento_" & dt.Rows.Item(i)("ide_descuento")
                .Columns.Add(str_campo, dt.Rows.Item(i)("nom_descuento").ToString.ToLower)
                .Columns.Item(str_campo).Width = 130
                .Columns.Item(str_campo).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns.Item(str_campo).DefaultCellStyle.Format = "N0"
            End With
        Next
        With dgv
            ' Net pay column, placed last, after the deduction and discount concepts.
            .Columns.Add("net_pagado", "Neto Pagado")
            .Columns.Item("net_pagado").Width = 120
            .Columns.Item("net_pagado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns.Item("net_pagado").DefaultCellStyle.Format = "N0"
        End With
        dtCerrar(dt)
    End Sub


    ''' <summary>
    ''' Fills one row per liquidated employee of the selected section and period, and computes gross
    ''' and net pay from the employee's novelty rows. `m_intDiasPeriodo` is the day base that
    ''' prorated values are divided by. The columns cod_ter through bas_devengado must already exist
    ''' on the target grid, because Crear_Estructura_Grilla adds only the concept, devengado and net
    ''' columns.
    ''' </summary>
    Private Sub Asignar_Nomina_Grilla(ByVal dgv As System.Windows.Forms.DataGridView, ByVal m_intDiasPeriodo As Integer)
        Dim dt, dt_2 As DataTable
        Dim i, i2 As Integer
        Dim str_campo As String
        Dim m_dblSalarioTotal As Double
        ' Employees come from the stored liquidation, ordered by name, limited to the chosen
        ' section and period.
        dt = f_dtDataTable("SELECT * FROM nom_liquidar_nomina WHERE ide_seccion ='" & SqlTexto(ItemData(cboSeccion)) & "' AND ide_periodo ='" & SqlTexto(ItemData(cboPeriodo)) & "' ORDER BY nom_tercero", g_strConexion)
        For i = 0 To dt.Rows.Count - 1
            dgv.Rows.Add()
            ' Accumulates the current employee's deductions and discounts, so it starts again at
            ' zero for each row.
            m_dblSalarioTotal = 0
            ' Dgv.RowCount - 1 addresses the row just added for this employee.
            With dgv.Rows.Item(dgv.RowCount - 1)
                .Cells("cod_ter").Value = dt.Rows(i)("cod_tercero")
                .Cells("nit_ter").Value = dt.Rows(i)("nit_tercero")
                .Cells("nom_ter").Value = dt.Rows(i)("nom_tercero")
                .Cells("val_salario").Value = dt.Rows(i)("sal_basico")
                .Cells("dia_trabajados").Value = dt.Rows(i)("dia_trabajados")
                ' Base pay is salary divided by the period's day base, times days worked. For
                ' example, 900,000 / 30 × 20 gives 600,000. Gross pay starts from that same value
                ' and grows with each earning below.
                .Cells("bas_devengado").Value = f_Val(.Cells("val_salario").Value) / m_intDiasPeriodo * f_Val(.Cells("dia_trabajados").Value)
                .Cells("val_devengado").Value = f_Val(.Cells("val_salario").Value) / m_intDiasPeriodo * f_Val(.Cells("dia_trabajados").Value)

                ' Buscar Retroactivo
                dt_2 = f_dtDataTable("SELECT * FROM nom_novedad_retroactivo WHERE ide_periodo ='" & SqlTexto(ItemData(cboPeriodo, cboPeriodo.SelectedIndex)) & "' AND " & _
                "cod_tercero ='" & SqlTexto(dt.Rows.Item(i)("cod_tercero")) & "'", g_strConexion)
                For i2 = 0 To dt_2.Rows.Count - 1
                    str_campo = "retroactivo_" & dt_2.Rows.Item(i2)("ide_retroactivo")
                    ' Retroactive, incentive and allowance values are prorated like base pay. The
                    ' cell stores N0-formatted text, which f_Val reads back when it is added to
                    ' gross pay.
                    .Cells(str_campo).Value = Format(f_Val(dt_2.Rows.Item(i2)("val_novedad_retroactivo")) / m_intDiasPeriodo * f_Val(.Cells("dia_trabajados").Value), "N0")
                    .Cells("val_devengado").Value = f_Val(.Cells("val_devengado").Value) + f_Val(.Cells(str_campo).Value)
                Next

                ' Buscar Incentivo
                dt_2 = f_dtDataTable("SELECT * FROM nom_novedad_incentivo WHERE ide_periodo ='" & SqlTexto(ItemData(cboPeriodo, cboPeriodo.SelectedIndex)) & "' AND " & _
                "cod_tercero ='" & SqlTexto(dt.Rows.Item(i)("cod_tercero")) & "'", g_strConexion)
                For i2 = 0 To dt_2.Rows.Count - 1
                    str_campo = "incentivo_" & dt_2.Rows.Item(i2)("ide_incentivo")
                    .Cells(str_campo).Value = Format(f_Val(dt_2.Rows.Item(i2)("val_novedad_incentivo")) / m_intDiasPeriodo * f_Val(.Cells("dia_trabajados").Value), "N0")
                    .Cells("val_devengado").Value = f_Val(.Cells("val_devengado").Value) + f_Val(.Cells(str_campo).Value)
                Next

                ' Buscar Auxilio
                dt_2 = f_dtDataTable("SELECT * FROM nom_novedad_auxilio WHERE ide_periodo ='" & SqlTexto(ItemData(cboPeriodo, cboPeriodo.SelectedIndex)) & "' AND " & _
                "cod_tercero ='" & SqlTexto(dt.Rows.Item(i)("cod_tercero")) & "'", g_strConexion)
                For i2 = 0 To dt_2.Rows.Count - 1
                    str_campo = "auxilio_" & dt_2.Rows.Item(i2)("ide_auxilio")
                    .Cells(str_campo).Value = Format(f_Val(dt_2.Rows.Item(i2)("val_novedad_auxilio")) / m_intDiasPeriodo * f_Val(.Cells("dia_trabajados").Value), "N0")
                    .Cells("val_devengado").Value = f_Val(.Cells("val_devengado").Value) + f_Val(.Cells(str_campo).Value)
                Next

                ' Buscar Bonificacion
                dt_2 = f_dtDataTable("SELECT * FROM nom_novedad_bonificacion WHERE ide_periodo ='" & SqlTexto(ItemData(cboPeriodo, cboPeriodo.SelectedIndex)) & "' AND " & _
                "cod_tercero ='" & SqlTexto(dt.Rows.Item(i)("cod_tercero")) & "'", g_strConexion)
                For i2 = 0 To dt_2.Rows.Count - 1
                    str_campo = "bonificacion_" & dt_2.Rows.Item(i2)("ide_bonificacion")
                    ' Bonuses, overtime, premiums and vacations, below, are added at full value
                    ' with no proration by days.
                    .Cells(str_campo).Value = Format(f_Val(dt_2.Rows.Item(i2)("val_novedad_bonificacion")), "N0")
                    .Cells("val_devengado").Value = f_Val(.Cells("val_devengado").Value) + f_Val(.Cells(str_campo).Value)
                Next

                ' Buscar Horas extras o recargos
                dt_2 = f_dtDataTable("SELECT * FROM nom_novedad_horasextras WHERE ide_periodo ='" & SqlTexto(ItemData(cboPeriodo, cboPeriodo.SelectedIndex)) & "' AND " & _
                "cod_tercero ='" & SqlTexto(dt.Rows.Item(i)("cod_tercero")) & "'", g_strConexion)
                For i2 = 0 To dt_2.Rows.Count - 1
                    str_campo = "horasextras_" & dt_2.Rows.Item(i2)("ide_horasextras")
                    .Cells(str_campo).Value = Format(f_Val(dt_2.Rows.Item(i2)("val_novedad_horasextras")), "N0")
                    .Cells("val_devengado").Value = f_Val(.Cells("val_devengado").Value) + f_Val(.Cells(str_campo).Value)
                Next

                ' Buscar Primas de servicios
                dt_2 = f_dtDataTable("SELECT * FROM nom_novedad_primas WHERE ide_periodo ='" & SqlTexto(ItemData(cboPeriodo, cboPeriodo.SelectedIndex)) & "' AND " & _
                "cod_tercero ='" & SqlTexto(dt.Rows.Item(i)("cod_tercero")) & "'", g_strConexion)
                For i2 = 0 To dt_2.Rows.Count - 1
                    str_campo = "primas_" & dt_2.Rows.Item(i2)("ide_novedad_primas")
                    .Cells(str_campo).Value = Format(f_Val(dt_2.Rows.Item(i2)("val_novedad_primas")), "N0")
                    .Cells("val_devengado").Value = f_Val(.Cells("val_devengado").Value) + f_Val(.Cells(str_campo).Value)
                Next

                ' Buscar Vacaciones
                dt_2 = f_dtDataTable("SELECT * FROM nom_novedad_vacaciones WHERE ide_periodo ='" & SqlTexto(ItemData(cboPeriodo, cboPeriodo.SelectedIndex)) & "' AND " & _
                "cod_tercero ='" & SqlTexto(dt.Rows.Item(i)("cod_tercero")) & "'", g_strConexion)
                For i2 = 0 To dt_2.Rows.Count - 1
                    str_campo = "vacaciones_" & dt_2.Rows.Item(i2)("ide_novedad_vacaciones")
                    .Cells(str_campo).Value = Format(f_Val(dt_2.Rows.Item(i2)("val_novedad_vacaciones")), "N0")
                    .Cells("val_devengado").Value = f_Val(.Cells("val_devengado").Value) + f_Val(.Cells(str_campo).Value)
                Next

                ' Gross pay is formatted only after all earnings are added. The net pay step reads
                ' it back through f_Val.
                .Cells("val_devengado").Value = Format(.Cells("val_devengado").Value, "N0")

                ' Buscar deducciones
                dt_2 = f_dtDataTable("SELECT * FROM nom_novedad_deduccion WHERE ide_periodo ='" & SqlTexto(ItemData(cboPeriodo, cboPeriodo.SelectedIndex)) & "' AND " & _
                "cod_tercero ='" & SqlTexto(dt.Rows.Item(i)("cod_tercero")) & "'", g_strConexion)
                For i2 = 0 To dt_2.Rows.Count - 1
                    str_campo = "deduccion_" & dt_2.Rows.Item(i2)("ide_deduccion")
                    ' Deductions are prorated by days worked, like base pay.
                    .Cells(str_campo).Value = Format(f_Val(dt_2.Rows.Item(i2)("val_novedad_deduccion")) / m_intDiasPeriodo * f_Val(.Cells("dia_trabajados").Value), "N0")
                    m_dblSalarioTotal = m_dblSalarioTotal + f_Val(.Cells(str_campo).Value)
                Next

                ' Buscar descuentos
                dt_2 = f_dtDataTable("SELECT * FROM nom_novedad_descuento WHERE ide_periodo ='" & SqlTexto(ItemData(cboPeriodo, cboPeriodo.SelectedIndex)) & "' AND " & _
                "cod_tercero ='" & SqlTexto(dt.Rows.Item(i)("cod_tercero")) & "'", g_strConexion)
                For i2 = 0 To dt_2.Rows.Count - 1
                    str_campo = "descuento_" & dt_2.Rows.Item(i2)("ide_descuento")
                    ' Discounts are taken at full value.
                    .Cells(str_campo).Value = Format(f_Val(dt_2.Rows.Item(i2)("val_novedad_descuento")), "N0")
                    m_dblSalarioTotal = m_dblSalarioTotal + f_Val(.Cells(str_campo).Value)
                Next
                ' Net pay is gross pay minus the sum of deductions and discounts. For example,
                ' 650,000 − (52,000 + 30,000) gives 568,000.
                .Cells("net_pagado").Value = Format(f_Val(.Cells("val_devengado").Value) - m_dblSalarioTotal, "N0")

                dtCerrar(dt_2)
            End With
        Next
        dtCerrar(dt)
    End Sub

    ''' <summary>
    ''' Appends a TOTAL row that sums each money column over every row above it. The range passed
    ''' runs from row 0 to RowCount - 2, which is the last employee row because the total row was
    ''' just added. For example, with 5 employees RowCount is 6 and rows 0 to 4 are summed.
    ''' </summary>
    Private Sub Totalizar_Nomina(ByVal dgv As System.Windows.Forms.DataGridView)
        Dim dt As DataTable
        Dim i As Integer
        Dim str_campo As String
        Dim dgvCol As Drawing.Font
        ' The total row uses the grid's font one point smaller and bold.
        dgvCol = New Drawing.Font(dgv.Font.Name, dgv.Font.Size - 1, FontStyle.Bold)
        With dgv
            .Rows.Add()
            With dgv
                .Rows.Item(dgv.RowCount - 1).Cells("val_salario").Value = f_dblCalcularTotal(dgv, 0, .Columns("val_salario").Index, .RowCount - 2, .Columns("val_salario").Index)
                .Rows.Item(dgv.RowCount - 1).Cells("bas_devengado").Value = f_dblCalcularTotal(dgv, 0, .Columns("bas_devengado").Index, .RowCount - 2, .Columns("bas_devengado").Index)

                dt = f_dtDataTable("SELECT * FROM nom_novedad_retroactivo WHERE ide_periodo ='" & SqlTexto(ItemData(cboPeriodo)) & "'", g_strConexion)
                ' One pass runs per novelty row of the period, so a concept used by several
                ' employees is summed several times, with each pass writing the same total to the
                ' same cell.
                For i = 0 To dt.Rows.Count - 1
                    str_campo = "retroactivo_" & dt.Rows.Item(i)("ide_retroactivo")
                    .Rows.Item(dgv.RowCount - 1).Cells(str_campo).Value = f_dblCalcularTotal(dgv, 0, .Columns(str_campo).Index, .RowCount - 2, .Columns(str_campo).Index)
                Next

                dt = f_dtDataTable("SELECT * FROM nom_novedad_incentivo WHERE ide_periodo ='" & SqlTexto(ItemData(cboPeriodo)) & "'", g_strConexion)
                For i = 0 To dt.Rows.Count - 1
                    str_campo = "incentivo_" & dt.Rows.Item(i)("ide_incentivo")
                    .Rows.Item(dgv.RowCount - 1).Cells(str_campo).Value = f_dblCalcularTotal(dgv, 0, .Columns(str_campo).Index, .RowCount - 2, .Columns(str_campo).Index)
                Next

                dt = f_dtDataTable("SELECT * FROM nom_novedad_auxilio WHERE ide_periodo ='" & SqlTexto(ItemData(cboPeriodo)) & "'", g_strConexion)
                For i = 0 To dt.Rows.Count - 1
                    str_campo = "auxilio_" & dt.Rows.Item(i)("ide_auxilio")
                    .Rows.Item(dgv.RowCount - 1).Cells(str_campo).Value = f_dblCalcularTotal(dgv, 0, .Columns(str_campo).Index, .RowCount - 2, .Columns(str_campo).Index)
                Next

                dt = f_dtDataTable("SELECT * FROM nom_novedad_bonificacion WHERE ide_periodo ='" & SqlTexto(ItemData(cboPeriodo)) & "'", g_strConexion)
                For i = 0 To dt.Rows.Count - 1
                    str_campo = "bonificacion_" & dt.Rows.Item(i)("ide_bonificacion")
                    .Rows.Item(dgv.RowCount - 1).Cells(str_campo).Value = f_dblCalcularTotal(dgv, 0, .Columns(str_campo).Index, .RowCount - 2, .Columns(str_campo).Index)
                Next

                dt = f_dtDataTable("SELECT * FROM nom_novedad_horasextras WHERE ide_periodo ='" & SqlTexto(ItemData(cboPeriodo)) & "'", g_strConexion)
                For i = 0 To dt.Rows.Count - 1
                    str_campo = "horasextras_" & dt.Rows.Item(i)("ide_horasextras")
                    .Rows.Item(dgv.RowCount - 1).Cells(str_campo).Value = f_dblCalcularTotal(dgv, 0, .Columns(str_campo).Index, .RowCount - 2, .Columns(str_campo).Index)
                Next

                dt = f_dtDataTable("SELECT * FROM nom_novedad_primas WHERE ide_periodo ='" & SqlTexto(ItemData(cboPeriodo)) & "'", g_strConexion)
                For i = 0 To dt.Rows.Count - 1
                    str_campo = "primas_" & dt.Rows.Item(i)("ide_novedad_primas")
                    .Rows.Item(dgv.RowCount - 1).Cells(str_campo).Value = f_dblCalcularTotal(dgv, 0, .Columns(str_campo).Index, .RowCount - 2, .Columns(str_campo).Index)
                Next

                dt = f_dtDataTable("SELECT * FROM nom_novedad_vacaciones WHERE ide_periodo ='" & SqlTexto(ItemData(cboPeriodo)) & "'", g_strConexion)
                For i = 0 To dt.Rows.Count - 1
                    str_campo = "vacaciones_" & dt.Rows.Item(i)("ide_novedad_vacaciones")
                    .Rows.Item(dgv.RowCount - 1).Cells(str_campo).Value = f_dblCalcularTotal(dgv, 0, .Columns(str_campo).Index, .RowCount - 2, .Columns(str_campo).Index)
                Next

                dt = f_dtDataTable("SELECT * FROM nom_novedad_deduccion WHERE ide_periodo ='" & SqlTexto(ItemData(cboPeriodo)) & "'", g_strConexion)
                For i = 0 To dt.Rows.Count - 1
                    str_campo = "deduccion_" & dt.Rows.Item(i)("ide_deduccion")
                    .Rows.Item(dgv.RowCount - 1).Cells(str_campo).Value = f_dblCalcularTotal(dgv, 0, .Columns(str_campo).Index, .RowCount - 2, .Columns(str_campo).Index)
                Next

                dt = f_dtDataTable("SELECT * FROM nom_novedad_descuento WHERE ide_periodo ='" & SqlTexto(ItemData(cboPeriodo)) & "'", g_strConexion)
                For i = 0 To dt.Rows.Count - 1
                    str_campo = "descuento_" & dt.Rows.Item(i)("ide_descuento")
                    .Rows.Item(dgv.RowCount - 1).Cells(str_campo).Value = f_dblCalcularTotal(dgv, 0, .Columns(str_campo).Index, .RowCount - 2, .Columns(str_campo).Index)
                Next

                .Rows.Item(dgv.RowCount - 1).Cells("val_devengado").Value = f_dblCalcularTotal(dgv, 0, .Columns("val_devengado").Index, .RowCount - 2, .Columns("val_devengado").Index)
                .Rows.Item(dgv.RowCount - 1).Cells("net_pagado").Value = f_dblCalcularTotal(dgv, 0, .Columns("net_pagado").Index, .RowCount - 2, .Columns("net_pagado").Index)

                ' Labels the total row in the employee name column.
                .Rows.Item(dgv.RowCount - 1).Cells(.Columns("nom_ter").Index).Value = "TOTAL"
            End With

            With dgv.Rows.Item(dgv.RowCount - 1)
                .DefaultCellStyle.BackColor = Color.Beige
                .DefaultCellStyle.Font = dgvCol
                .DefaultCellStyle.ForeColor = SystemColors.MenuHighlight
            End With
        End With
    End Sub

    Private Sub tsmImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmImprimir.Click
        On Error GoTo terror
        Dim m_intDiasPeriodo As Integer
        Dim dt As DataTable
        ' This check uses the GENERAR_NOMINA permission, not LIQUIDAR_NOMINA like the other
        ' actions.
        If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.GENERAR_NOMINA, g_strConexion, dgvNomina), ts, tsmRegistro, dgvNomina).PermisoSelect = False Then
            Me.Close()
            Exit Sub
        End If
        With frmGenerarNominaImprimir
            ' Columns are built before any row is filled, because the fill steps look cells up by
            ' these column names.
            Call Crear_Estructura_Grilla(.dgvNomina)
            ' Clears rows from any earlier print before refilling.
            .dgvNomina.RowCount = 0
            dt = f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE ide_periodo ='" & SqlTexto(ItemData(cboPeriodo, cboPeriodo.SelectedIndex)) & "'", g_strConexion)
            ' Counts days inclusively, end minus start plus one. For example, a period from the
            ' 1st to the 15th gives 14 + 1 = 15 days.
            m_intDiasPeriodo = DateDiff(DateInterval.Day, CDate(dt.Rows(0)("per_desde")), CDate(dt.Rows(0)("per_hasta"))) + 1
            ' Any period shorter than 30 days is prorated on a 30-day base. For example, a 15-day
            ' period and a salary of 1,200,000 with 15 days worked give 1,200,000 / 30 × 15 =
            ' 600,000.
            If m_intDiasPeriodo < 30 Then
                m_intDiasPeriodo = 30
            End If
            Call Asignar_Nomina_Grilla(.dgvNomina, m_intDiasPeriodo)
            If dgvNomina.RowCount <> 0 Then
                ' The totals row is appended only after all employee rows exist, since its sums
                ' run up to the row above it.
                Call Totalizar_Nomina(.dgvNomina)
            End If
            ' Opens the print form modally with the filled grid.
            .ShowDialog()
        End With
terror:
        f_blnError()
    End Sub

    Private Sub tsmBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmBuscar.Click
        grp.Visible = Not grp.Visible
        ' Takes the Buscar button from the strip by name, so `tsb` points at the live button
        ' before its Checked state is set.
        tsb = ts.Items("tsbBuscar")
        tsb.Checked = grp.Visible
        Call frm_Resize(Me, New System.EventArgs)
        ' Focus moves to the period combo when the panel opens or closes.
        cboPeriodo.Focus()
    End Sub

    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        mdinomina.Close()
    End Sub

    Public Sub New()
        InitializeComponent()
        ' Runs after InitializeComponent so cboSeccion exists. It loads the section list from
        ' nom_nomina_seccion before the form is shown.
        Call LlenarObjeto("nom_nomina_seccion", "nom_seccion", "ide_seccion", "", "nom_seccion", cboSeccion, g_strConexion, -1)
    End Sub

    Private Sub cboSeccion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSeccion.SelectedIndexChanged
        Dim dt As DataTable
        Dim i As Integer
        ' Periods are cleared first, so a cleared section leaves an empty period list and
        ' Buscar_Nomina_Luquidar will not query.
        cboPeriodo.Items.Clear()
        If cboSeccion.SelectedIndex = -1 Then Exit Sub
        dt = f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE ide_seccion ='" & SqlTexto(ItemData(cboSeccion)) & "'", g_strConexion)
        For i = 0 To dt.Rows.Count - 1
            ' The visible text shows the start and end dates as "dd - MMM - yyyy", joined by " -
            ' ". ide_periodo is stored as the item's value, which ItemData later supplies to the
            ' queries.
            cboPeriodo.Items.Add(New ItemData(Format(dt.Rows.Item(i)("per_desde"), "dd - MMM - yyyy") & " - " & Format(dt.Rows.Item(i)("per_hasta"), "dd - MMM - yyyy"), CStr(dt.Rows.Item(i)("ide_periodo"))))
        Next
    End Sub

End Class
