' Builds and shows the generated payroll for a chosen section and pay period, and prepares a
' detailed per-employee payroll grid for printing. The search path runs from the section combo,
' which loads that section's periods for the working year, to Buscar_Nomina_Generada, which binds
' the matching rows to dgvNomina. Printing runs Crear_Estructura_Grilla, Asignar_Nomina_Grilla and
' Totalizar_Nomina in that order on the grid of frmGenerarNominaImprimir, and all three rely on
' the same prefix_id column names. Toolbar buttons are built on each activation and disposed on
' each deactivation, and Select permission is checked again after every data change, closing the
' form when it is denied.
Imports System.Data
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.SqlClient
Imports SySObjects.SqlTools
Public Class frmGenerarNomina
    ''' <summary>
    ''' Set once frm_Shown has finished. frm_Activated tests it so that Select permission is checked
    ''' again only on activations after the first showing, because frm_Shown runs that check itself.
    ''' </summary>
    Private m_blnMostrado As Boolean
    Private m_strSQL As String
    Private m_strReporte As String

    ''' <summary>
    ''' Reloads dgvNomina from view_nom_generar_nomina_tercero for the selected period and section.
    ''' It declares its own local m_strSQL, so the form field of the same name is left unchanged.
    ''' btnBuscar_Click, tsmNuevo_Click and tsmEliminar_Click call it to refresh the list after a
    ''' search, an insert or a delete.
    ''' </summary>
    Private Sub Buscar_Nomina_Generada()
        Dim m_strSQL As String

        ' Only the period text is tested here; btnBuscar_Click checks the section before calling.
        ' With an empty period the grid keeps its previous contents.
        If cboPeriodo.Text <> "" Then
            m_strSQL = "SELECT * FROM view_nom_generar_nomina_tercero "
            ' Rows must match the period id and section id taken from the combos through ItemData,
            ' and car_actual must be 'S'; results come sorted by nom_ter.
            If cboPeriodo.Text <> "" Then m_strSQL = m_strSQL & "WHERE ide_periodo ='" & ItemData(cboPeriodo) & "' AND " & _
                                                                "car_actual ='S' AND " & _
                                                                "ide_seccion ='" & ItemData(cboSeccion) & "' " & _
                                                                "ORDER BY nom_ter"

            ' The query result is attached as a data set whose table is named c, so DataMember
            ' must be set to c for the grid to show that table.
            With dgvNomina
                .DataSource = f_dsDataSet(m_strSQL, "c", cn, Nothing)
                .DataMember = "c"
            End With

            f_blnError("")
        End If

    End Sub

    ''' <summary>
    ''' Checks that both combos have a selection, runs the search and then checks Select permission
    ''' again. It is declared Friend, so code elsewhere in the same assembly can also start a search
    ''' through it.
    ''' </summary>
    Friend Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        ' The CtrlError label sits at the end with no Exit Sub before it, so f_blnError runs after
        ' an error and also after a normal search.
        On Error GoTo CtrlError

        ' The section is checked first because the period list is filled only after a section is
        ' chosen.
        If cboSeccion.Text = "" Then
            MsgBox("Debe seleccionar la sección.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, g_strApp)
            cboSeccion.Focus()
            Exit Sub
        End If

        If cboPeriodo.Text = "" Then
            MsgBox("Debe seleccionar el periodo de pago.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, g_strApp)
            cboPeriodo.Focus()
            Exit Sub
        End If

        Call Buscar_Nomina_Generada()

        ' f_ActBarraGeneral receives the SqlS.f_Permiso result for Seleccionar together with ts,
        ' tsmRegistro and the grid. If the returned PermisoSelect is False, the form closes right
        ' after the search.
        If f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.GENERAR_NOMINA, g_strConexion, New Object() {dgvNomina}), ts, tsmRegistro, dgvNomina).PermisoSelect = False Then Me.Close()

CtrlError:
        f_blnError("")

    End Sub

#Region "<<<< Controles del MDI >>>>"
    ''' <summary>
    ''' Activated and Shown make ts visible, so it is hidden again here before the form is disposed.
    ''' </summary>
    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ts.Visible = False
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Lays out the filter group and the grid. grp is first hidden and centred at the top. The
    ''' button held in tsb then decides whether grp is shown with the grid below it, or the grid
    ''' takes the whole client area. Resume Next skips any error raised here.
    ''' </summary>
    Private Sub frm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        On Error Resume Next

        With grp
            .Top = 0
            ' Centres grp horizontally: with a client width of 1000 and a group width of 600, Left
            ' = 500 - 300 = 200.
            .Left = (Me.ClientRectangle.Width / 2) - (.Width / 2)
            .Visible = False
        End With

        ' After VisibleMenu runs, tsb points at the Buscar button, so that button's Checked state
        ' drives the layout.
        If tsb.Checked = False Then
            With dgvNomina
                .SetBounds(0, 0, Me.ClientRectangle.Width, Me.ClientRectangle.Height)
            End With
        Else
            grp.Visible = True
            With dgvNomina
                ' Leaves a 4 pixel gap below grp: with a client height of 700 and a group height
                ' of 120, the grid starts at 124 and is 576 high.
                .SetBounds(0, grp.Height + 4, Me.ClientRectangle.Width, Me.ClientRectangle.Height - grp.Height - 4)
            End With
        End If

    End Sub
    ''' <summary>
    ''' Reused for every button VisibleMenu creates. It ends up holding the Buscar button, so
    ''' frm_Resize and tsmBuscar_Click can read and set that button's Checked state.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    ''' <summary>
    ''' Reused for each separator; separators are found again by name, not through this field.
    ''' </summary>
    Private tsbSep As ToolStripSeparator

    ''' <summary>
    ''' When Visible is True, adds this form's Nuevo, Eliminar, Buscar, Imprimir and Cerrar buttons,
    ''' with separators, to ts; when it is False, disposes items by name. frm_Activated and
    ''' frm_Deactivate call it, so the buttons exist only while the form is active and are rebuilt
    ''' on each activation.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        ' Resume Next lets every Dispose line in the False branch run even if an earlier lookup by
        ' name returns nothing.
        On Error Resume Next

        With ts
            If Visible = True Then
                tsb = New ToolStripButton
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = My.Resources.Recursos.nuevo24
                ' Toolbar buttons reuse the menu item handlers, so a button click and its matching
                ' menu item do the same work, including the permission checks inside them.
                AddHandler tsb.Click, AddressOf tsmNuevo_Click
                .Items.Add(tsb)
                tsmNuevo.Image = My.Resources.Recursos.nuevo24

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep1"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbEliminar"
                tsb.Text = "Eliminar"
                tsb.Image = My.Resources.Recursos.eliminar24
                AddHandler tsb.Click, AddressOf tsmEliminar_Click
                .Items.Add(tsb)
                tsmEliminar.Image = My.Resources.Recursos.eliminar24

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep2"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbBuscar"
                tsb.Text = "Buscar"
                tsb.Image = My.Resources.Recursos.buscar24
                ' The new Buscar button takes its checked state from grp.Visible, so the filter
                ' group's state carries over when the buttons are rebuilt on reactivation.
                tsb.Checked = grp.Visible
                AddHandler tsb.Click, AddressOf tsmBuscar_Click
                .Items.Add(tsb)
                tsmBuscar.Image = My.Resources.Recursos.buscar24

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep3"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbImprimir"
                tsb.Text = "Imprimir"
                tsb.Image = My.Resources.Recursos.imprimir24
                AddHandler tsb.Click, AddressOf tsmImprimir_Click
                .Items.Add(tsb)
                tsmImprimir.Image = My.Resources.Recursos.imprimir24

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep4"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbCerrar"
                tsb.Text = "Cerrar"
                tsb.Image = My.Resources.Recursos.cerrar24
                AddHandler tsb.Click, AddressOf tsmCerrar_Click
                .Items.Add(tsb)
                ' Points tsb back at the Buscar button by name, because the last assignment left
                ' it on Cerrar.
                tsb = .Items("tsbBuscar")

            Else
                ' Items are disposed by the names given in the True branch. A button renamed in
                ' one branch must also be renamed here, or it stays in ts.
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
            ' Runs in both branches, so the tsmSalir icon is set on every activation and every
            ' deactivation.
            tsmSalir.Image = My.Resources.Recursos.salir24
        End With
    End Sub

    ''' <summary>
    ''' Removes this form's buttons and clears frmActivo, which frm_Activated sets to this form.
    ''' </summary>
    Private Sub frm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        Call VisibleMenu(False)
        frmActivo = Nothing
    End Sub

    ''' <summary>
    ''' On each activation, shows ts, records this form in frmActivo and rebuilds its buttons.
    ''' </summary>
    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ts.Visible = True
        frmActivo = Me
        Call VisibleMenu(True)

        ' The first activation comes before frm_Shown has run its own permission check, so this
        ' check is skipped until m_blnMostrado is True.
        If Me.m_blnMostrado Then
            If f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.GENERAR_NOMINA, g_strConexion, New Object() {dgvNomina}), ts, tsmRegistro, dgvNomina).PermisoSelect = False Then Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Maximises the form and hides key columns of dgvNomina before any data is bound.
    ''' </summary>
    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Se dejan los iconos de los botones
        On Error Resume Next
        btnBuscar.Image = My.Resources.Recursos.buscar16
        ' Restores normal error handling, so a failure in the column setup below is raised instead
        ' of skipped.
        On Error GoTo 0

        Me.WindowState = FormWindowState.Maximized
        ' These columns are looked up by name, so they must already exist in dgvNomina at load
        ' time. ide_periodo and per_cerrado remain readable by tsmEliminar_Click while hidden.
        With dgvNomina
            .Columns("ide_nomina").Visible = False
            .Columns("per_cerrado").Visible = False
            .Columns("cod_ter").Visible = False
            .Columns("ide_periodo").Visible = False
            ' With automatic generation off, binding fills only the columns already defined in the
            ' grid.
            .AutoGenerateColumns = False


        End With

    End Sub

    ''' <summary>
    ''' Runs once after the first display: shows ts, lays out through frm_Resize, checks Select
    ''' permission and then sets m_blnMostrado so that later activations run the check.
    ''' </summary>
    Private Sub frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ts.Visible = True
        Call frm_Resize(Me, New System.EventArgs())

        If f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.GENERAR_NOMINA, g_strConexion, New Object() {dgvNomina}), ts, tsmRegistro, dgvNomina).PermisoSelect = False Then Me.Close()

        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True

    End Sub

    ''' <summary>
    ''' Cerrar, Buscar and Salir let callers outside the form close it, toggle the filter group or
    ''' close mdinomina.
    ''' </summary>
    Sub Cerrar()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Toggles grp and lays out again; frm_Resize then sets the visibility of grp from tsb.Checked.
    ''' </summary>
    Sub Buscar()
        grp.Visible = Not grp.Visible
        Call frm_Resize(Me, New System.EventArgs())
    End Sub

    Sub Salir()
        mdinomina.Close()
    End Sub
#End Region

    ''' <summary>
    ''' Opens frmGenerarNominaRegistro only when the Insertar check returns PermisoInsert True, then
    ''' checks Select permission again whatever the dialog returns.
    ''' </summary>
    Sub tsmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        If f_ActBarraGeneral(SqlS.f_Permiso("Insertar", Variables.GENERAR_NOMINA, g_strConexion, New Object() {dgvNomina}), ts, tsmRegistro, dgvNomina).PermisoInsert Then
            ' This global flag is cleared before frmGenerarNominaRegistro is shown modally.
            g_blnEditando = False

            ' The list is refreshed only when the dialog returns OK; a cancelled dialog leaves the
            ' grid as it was.
            If frmGenerarNominaRegistro.ShowDialog = DialogResult.OK Then
                Call Buscar_Nomina_Generada()
            End If

            If f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.GENERAR_NOMINA, g_strConexion, New Object() {dgvNomina}), ts, tsmRegistro, dgvNomina).PermisoSelect = False Then Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Has no Handles clause; AddHandler in VisibleMenu wires it to the Cerrar toolbar button.
    ''' </summary>
    Private Sub tsmCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Deletes the whole generated payroll for the period and section of the selected row, inside a
    ''' transaction on cn. It first checks the row count, then delete permission, then the closed
    ''' flag, then the user's confirmation, in that order.
    ''' </summary>
    Private Sub tsmEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        On Error GoTo CtrlError

        ' With no rows there is no CurrentRow to read, so the method leaves first.
        If dgvNomina.RowCount = 0 Then
            Exit Sub
        End If

        If f_ActBarraGeneral(SqlS.f_Permiso("delete", Variables.GENERAR_NOMINA, g_strConexion, New Object() {dgvNomina}), ts, tsmRegistro, dgvNomina).PermisoDelete = False Then Exit Sub

        ' A per_cerrado value of S blocks deletion; the column is hidden in frm_Load but is still
        ' present.
        If dgvNomina("per_cerrado", dgvNomina.CurrentRow.Index).Value = "S" Then
            MsgBox("La nómina no se puede eliminar, por que ya fue cancelada.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        ' DefaultButton2 makes No the default answer, so pressing Enter cancels.
        If MsgBox("Desea eliminar la nómina generada.", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, g_strApp) = MsgBoxResult.No Then Exit Sub

        ' g_Tran is a global transaction field. When f_blnError returns True, the CtrlError block
        ' passes it to DeshacerTransaccion.
        g_Tran = cn.BeginTransaction

        ' The filter uses only ide_periodo and ide_seccion, so every row of nom_generar_nomina for
        ' that period and section is removed, not just the selected employee's row.
        f_intSQL("DELETE FROM nom_generar_nomina " & _
        "WHERE ide_periodo ='" & dgvNomina("ide_periodo", dgvNomina.CurrentRow.Index).Value & "' AND " & _
              "ide_seccion ='" & dgvNomina("ide_seccion", dgvNomina.CurrentRow.Index).Value & "'", cn, g_Tran)

        ' The commit comes before the refresh, so the reloaded list no longer shows the deleted
        ' payroll.
        g_Tran.Commit()
        Call Buscar_Nomina_Generada()

        If f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.GENERAR_NOMINA, g_strConexion, New Object() {dgvNomina}), ts, tsmRegistro, dgvNomina).PermisoSelect = False Then Me.Close()

' Reached after a normal run as well; DeshacerTransaccion is called only when f_blnError returns
' True.
CtrlError:
        If f_blnError("") Then
            DeshacerTransaccion(g_Tran)
        End If
    End Sub

    ''' <summary>
    ''' Builds the print grid on frmGenerarNominaImprimir and shows it modally. Columns are created
    ''' first; then the grid is emptied and filled with one row per employee. When this form's grid
    ''' has rows, a total row is added.
    ''' </summary>
    Private Sub tsmImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmImprimir.Click

        On Error GoTo CtrlError
        Dim dtTable As DataTable
        Dim intDias As Integer

        If f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.GENERAR_NOMINA, g_strConexion, New Object() {dgvNomina}), ts, tsmRegistro, dgvNomina).PermisoSelect = False Then
            Me.Close()
            Exit Sub
        End If

        With frmGenerarNominaImprimir
            Call Crear_Estructura_Grilla(.dgvNomina)

            ' Clears any rows left from an earlier print before the new rows are added.
            .dgvNomina.RowCount = 0


            ' Reads the selected period to get its start and end dates. If no row comes back,
            ' Rows(0) raises an error that goes to CtrlError.
            dtTable = SqlS.f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE ide_periodo ='" & ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "'", g_strConexion)
            ' Counts days inclusively: a period from the 1st to the 15th gives DateDiff 14, plus
            ' 1, so 15 days; from the 1st to the 31st gives 31.
            intDias = DateDiff(DateInterval.Day, CDate(dtTable.Rows(0)("per_desde")), CDate(dtTable.Rows(0)("per_hasta")), FirstDayOfWeek.Sunday) + 1

            ' Periods shorter than 30 days are treated as 30, so 15 becomes 30 and pay is prorated
            ' by dia_trabajados over 30. Longer periods keep their count, such as 31. This also
            ' keeps the divisor used in Asignar_Nomina_Grilla above zero.
            If intDias < 30 Then intDias = 30

            Call Asignar_Nomina_Grilla(.dgvNomina, intDias)
            ' The count tested here belongs to this form's dgvNomina, because the name has no
            ' leading dot; a nonzero count converts to True.
            If dgvNomina.RowCount Then Call Totalizar_Nomina(.dgvNomina)

            ' ShowDialog blocks until the print form closes.
            .ShowDialog()

        End With

CtrlError:
        f_blnError("")
    End Sub

    ''' <summary>
    ''' Appends a TOTAL row to dgv. Each value column gets f_dblCalcularTotal over rows 0 to
    ''' RowCount - 2, which after the Rows.Add is the range of employee rows only. Novelty columns
    ''' are picked from the period's novelty tables, so their names must match the ones
    ''' Crear_Estructura_Grilla created.
    ''' </summary>
    Private Sub Totalizar_Nomina(ByVal dgv As DataGridView)
        ' Bold font one point smaller than the grid's, applied to the total row at the end.
        Dim fuente As New Font(dgv.Font.Name, dgv.Font.Size - 1, FontStyle.Bold)
        dgv.Rows.Add()

        With dgv.Rows(dgv.RowCount - 1)
            ' The arguments give start row 0 and end row RowCount - 2 in the same column. With 5
            ' employee rows plus the new total row, RowCount is 6 and the range passed is rows 0
            ' to 4.
            .Cells("val_salario").Value = f_dblCalcularTotal(dgv, 0, dgv.Columns("val_salario").Index, dgv.RowCount - 2, dgv.Columns("val_salario").Index)

            .Cells("bas_devengado").Value = f_dblCalcularTotal(dgv, 0, dgv.Columns("bas_devengado").Index, dgv.RowCount - 2, dgv.Columns("bas_devengado").Index)

            '-----------------------
            'Novedad de retroactivo
            '-----------------------
            Dim m_intRegistros As Integer
            Dim dtRetroactivo As DataTable
            Dim strBuscar As String
            Dim intContador As Integer

            ' Reads every retroactivo novelty of the period for all employees. An id that appears
            ' for several employees is handled again with the same result, so repeats change
            ' nothing.
            dtRetroactivo = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_retroactivo WHERE ide_periodo ='" & ItemData(cboPeriodo) & "'", g_strConexion)
            m_intRegistros = dtRetroactivo.Rows.Count - 1

            For intContador = 0 To m_intRegistros
                strBuscar = "retroactivo_" & dtRetroactivo.Rows(intContador)("ide_retroactivo")
                .Cells(strBuscar).Value = f_dblCalcularTotal(dgv, 0, dgv.Columns(strBuscar).Index, dgv.RowCount - 2, dgv.Columns(strBuscar).Index)
            Next

            '------------------------------------------
            'Totaliza el incentivo de acuerdo al periodo
            '------------------------------------------
            Dim dtIncentivo As DataTable

            ' This query passes the period as the @ide_periodo parameter, and Fill opens and
            ' closes the adapter's connection itself.
            Dim daIncentivo As New SqlClient.SqlDataAdapter("SELECT * FROM nom_novedad_incentivo WHERE ide_periodo = @ide_periodo", g_strConexion)
            daIncentivo.SelectCommand.Parameters.AddWithValue("@ide_periodo", ItemData(cboPeriodo))
            dtIncentivo = New DataTable
            daIncentivo.Fill(dtIncentivo)
            m_intRegistros = dtIncentivo.Rows.Count - 1

            For intContador = 0 To m_intRegistros
                strBuscar = "incentivo_" & dtIncentivo.Rows(intContador)("ide_incentivo")
                .Cells(strBuscar).Value = f_dblCalcularTotal(dgv, 0, dgv.Columns(strBuscar).Index, dgv.RowCount - 2, dgv.Columns(strBuscar).Index)
            Next

            '------------------------------------------
            'Totaliza el auxilio de acuerdo al periodo
            '------------------------------------------
            Dim dtAuxilio As DataTable

            dtAuxilio = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_auxilio WHERE ide_periodo ='" & ItemData(cboPeriodo) & "'", g_strConexion)
            m_intRegistros = dtAuxilio.Rows.Count - 1

            For intContador = 0 To m_intRegistros

                strBuscar = "auxilio_" & dtAuxilio.Rows(intContador)("ide_auxilio")
                .Cells(strBuscar).Value = f_dblCalcularTotal(dgv, 0, dgv.Columns(strBuscar).Index, dgv.RowCount - 2, dgv.Columns(strBuscar).Index)
            Next

            '------------------------------------------
            'Totaliza la bonificación de acuerdo al periodo
            '------------------------------------------
            Dim dtBonificacion As DataTable

            ' Bonificacion, horas extras, primas, deduccion and descuento follow the same pattern:
            ' each id in the period's table names a prefix_id column whose total goes into this
            ' row.
            dtBonificacion = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_bonificacion WHERE ide_periodo ='" & ItemData(cboPeriodo) & "'", g_strConexion)
            m_intRegistros = dtBonificacion.Rows.Count - 1

            For intContador = 0 To m_intRegistros

                strBuscar = "bonificacion_" & dtBonificacion.Rows(intContador)("ide_bonificacion")
                .Cells(strBuscar).Value = f_dblCalcularTotal(dgv, 0, dgv.Columns(strBuscar).Index, dgv.RowCount - 2, dgv.Columns(strBuscar).Index)
            Next

            '------------------------------------------
            'Totaliza las horas extras de acuerdo al periodo
            '------------------------------------------
            Dim dtHorasExtras As DataTable

            dtHorasExtras = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_horasextras WHERE ide_periodo ='" & ItemData(cboPeriodo) & "'", g_strConexion)
            m_intRegistros = dtHorasExtras.Rows.Count - 1

            For intContador = 0 To m_intRegistros

                strBuscar = "horasextras_" & dtHorasExtras.Rows(intContador)("ide_horasextras")
                .Cells(strBuscar).Value = f_dblCalcularTotal(dgv, 0, dgv.Columns(strBuscar).Index, dgv.RowCount - 2, dgv.Columns(strBuscar).Index)
            Next

            '------------------------------------------
            'Totaliza las horas primas servicios de acuerdo al periodo
            '------------------------------------------
            Dim dtPrimas As DataTable

            dtPrimas = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_primas WHERE ide_periodo ='" & ItemData(cboPeriodo) & "'", g_strConexion)
            m_intRegistros = dtPrimas.Rows.Count - 1

            For intContador = 0 To m_intRegistros

                strBuscar = "primas_" & dtPrimas.Rows(intContador)("ide_primas")
                .Cells(strBuscar).Value = f_dblCalcularTotal(dgv, 0, dgv.Columns(strBuscar).Index, dgv.RowCount - 2, dgv.Columns(strBuscar).Index)
            Next

            '------------------------------------------
            'Totaliza el deduccion según el periodo
            '------------------------------------------
            Dim dtDeduccion As DataTable
            dtDeduccion = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_deduccion WHERE ide_periodo ='" & ItemData(cboPeriodo) & "'", g_strConexion)
            m_intRegistros = dtDeduccion.Rows.Count - 1

            For intContador = 0 To m_intRegistros
                '------------------------------------------
                'generando las columnas del deduccion
                '------------------------------------------
                strBuscar = "deduccion_" & dtDeduccion.Rows(intContador)("ide_deduccion")
                .Cells(strBuscar).Value = f_dblCalcularTotal(dgv, 0, dgv.Columns(strBuscar).Index, dgv.RowCount - 2, dgv.Columns(strBuscar).Index)
            Next
            '--------------------------
            'Novedad de descuento
            '--------------------------
            Dim m_intRegistros_deduccion As Integer
            Dim dtDeducciones As DataTable
            Dim strBuscar_Descuento As String
            Dim intContador_descuento As Integer

            ' Descuento uses its own counters, but its column naming and totalling match the
            ' blocks above.
            dtDeducciones = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_descuento WHERE ide_periodo ='" & ItemData(cboPeriodo) & "'", g_strConexion)
            m_intRegistros_deduccion = dtDeducciones.Rows.Count - 1

            For intContador_descuento = 0 To m_intRegistros_deduccion
                '------------------------------------------
                'generando las columnas del descuento
                '------------------------------------------
                strBuscar_Descuento = "descuento_" & dtDeducciones.Rows(intContador_descuento)("ide_descuento")
                .Cells(strBuscar_Descuento).Value = f_dblCalcularTotal(dgv, 0, dgv.Columns(strBuscar_Descuento).Index, dgv.RowCount - 2, dgv.Columns(strBuscar_Descuento).Index)
            Next
            ' val_devengado and net_pagado are totalled last, after all novelty columns.
            .Cells("val_devengado").Value = f_dblCalcularTotal(dgv, 0, dgv.Columns("val_devengado").Index, dgv.RowCount - 2, dgv.Columns("val_devengado").Index)
            .Cells("net_pagado").Value = f_dblCalcularTotal(dgv, 0, dgv.Columns("net_pagado").Index, dgv.RowCount - 2, dgv.Columns("net_pagado").Index)

            ' The label goes in nom_ter, found through its column index.
            .Cells(dgv.Columns("nom_ter").Index).Value = "TOTAL"
        End With

        ' Styling is applied after the values, so the whole total row stands apart from the
        ' employee rows.
        With dgv.Rows(dgv.RowCount - 1)
            .DefaultCellStyle.BackColor = Color.Beige
            .DefaultCellStyle.Font = fuente
            .DefaultCellStyle.ForeColor = SystemColors.MenuHighlight
        End With

    End Sub

    ''' <summary>
    ''' Adds one row per employee of the selected section who has car_actual S, a salary for
    ''' g_intAño and est_tercero 1 or 2. For each row it prorates salary and some novelties by
    ''' dia_trabajados over m_intDiasPeriodo, and adds earnings into val_devengado. It then sums
    ''' deductions and discounts and stores the difference in net_pagado. Each novelty cell name
    ''' must exist as a column created by Crear_Estructura_Grilla.
    ''' </summary>
    Private Sub Asignar_Nomina_Grilla(ByVal dgv As DataGridView, ByVal m_intDiasPeriodo As Integer)
        Dim dtTercero As DataTable
        Dim dtNovedad As DataTable
        Dim intRegistros_nomina As Integer
        Dim intRegistros_novedad As Integer
        Dim strBuscar As String
        Dim intContador1 As Integer
        Dim intContador2 As Integer
        Dim m_dblValor_salario As Double

        dtTercero = SqlS.f_dtDataTable("SELECT * FROM view_nom_tercero_salario " & _
                                     "WHERE ide_seccion ='" & ItemData(cboSeccion, cboSeccion.SelectedIndex) & "' AND " & _
                                           "car_actual ='S' AND " & _
                                           "año_salario ='" & g_intAño & "' AND " & _
                                           "(est_tercero = '1' OR est_tercero ='2') " & _
                                    "ORDER BY nom_ter", g_strConexion)
        ' With no employees the upper bound is -1, so the loop does not run and the grid stays
        ' empty.
        intRegistros_nomina = dtTercero.Rows.Count - 1

        For intContador1 = 0 To intRegistros_nomina
            dgv.Rows.Add()
            m_dblValor_salario = 0
            With dgv.Rows(dgv.RowCount - 1)

                .Cells("cod_ter").Value = dtTercero.Rows(intContador1)("cod_ter")
                .Cells("nit_ter").Value = dtTercero.Rows(intContador1)("nit_ter")
                .Cells("nom_ter").Value = dtTercero.Rows(intContador1)("nom_ter")

                .Cells("val_salario").Value = dtTercero.Rows(intContador1)("val_salario")
                .Cells("dia_trabajados").Value = dtTercero.Rows(intContador1)("dia_trabajados")

                ' Prorated base pay: a salary of 1,000,000 over a 30-day period with 15 days
                ' worked gives 1,000,000 / 30 * 15 = 500,000.
                .Cells("bas_devengado").Value = f_Val(.Cells("val_salario").Value) / m_intDiasPeriodo * f_Val(.Cells("dia_trabajados").Value)

                ' val_devengado starts at the same prorated base, and each earnings novelty below
                ' adds to it.
                .Cells("val_devengado").Value = f_Val(.Cells("val_salario").Value) / m_intDiasPeriodo * f_Val(.Cells("dia_trabajados").Value)

                '--------------------------
                'Novedad de retroactivo
                '--------------------------
                dtNovedad = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_retroactivo WHERE ide_periodo ='" & _
                                  ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "' AND cod_tercero ='" & dtTercero.Rows(intContador1)("cod_ter") & "'", g_strConexion)

                intRegistros_novedad = dtNovedad.Rows.Count - 1

                For intContador2 = 0 To intRegistros_novedad

                    strBuscar = "retroactivo_" & dtNovedad.Rows(intContador2)("ide_retroactivo")
                    ' Retroactivo, incentivo, auxilio and deduccion values are prorated like the
                    ' salary: a retroactivo of 90,000 with 15 of 30 days gives 45,000. The cell
                    ' stores the value as N0 text.
                    .Cells(strBuscar).Value = Format(f_Val(dtNovedad.Rows(intContador2)("val_novedad_retroactivo")) / m_intDiasPeriodo * f_Val(.Cells("dia_trabajados").Value), "N0")

                    ' The running total reads the rounded N0 cell back through f_Val, so the
                    ' rounded amounts are what get added.
                    .Cells("val_devengado").Value = f_Val(.Cells("val_devengado").Value) + f_Val(.Cells(strBuscar).Value)
                Next

                '--------------------------
                'Novedad de Incentivos
                '--------------------------
                dtNovedad = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_incentivo WHERE ide_periodo ='" & _
                    ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "' AND cod_tercero ='" & dtTercero.Rows(intContador1)("cod_ter") & "'", g_strConexion)

                intRegistros_novedad = dtNovedad.Rows.Count - 1

                For intContador2 = 0 To intRegistros_novedad

                    strBuscar = "incentivo_" & dtNovedad.Rows(intContador2)("ide_incentivo")
                    .Cells(strBuscar).Value = Format(f_Val(dtNovedad.Rows(intContador2)("val_novedad_incentivo")) / m_intDiasPeriodo * f_Val(.Cells("dia_trabajados").Value), "N0")

                    .Cells("val_devengado").Value = f_Val(.Cells("val_devengado").Value) + f_Val(.Cells(strBuscar).Value)
                Next

                '--------------------------
                'Novedad de Auxilio
                '--------------------------
                dtNovedad = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_auxilio WHERE ide_periodo ='" & _
                    ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "' AND cod_tercero ='" & dtTercero.Rows(intContador1)("cod_ter") & "'", g_strConexion)

                intRegistros_novedad = dtNovedad.Rows.Count - 1

                For intContador2 = 0 To intRegistros_novedad

                    strBuscar = "auxilio_" & dtNovedad.Rows(intContador2)("ide_auxilio")
                    .Cells(strBuscar).Value = Format(f_Val(dtNovedad.Rows(intContador2)("val_novedad_auxilio")) / m_intDiasPeriodo * f_Val(.Cells("dia_trabajados").Value), "N0")

                    .Cells("val_devengado").Value = f_Val(.Cells("val_devengado").Value) + f_Val(.Cells(strBuscar).Value)
                Next

                '---------------------------
                'Novedad de Bonificacion
                '---------------------------
                dtNovedad = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_bonificacion WHERE ide_periodo ='" & _
                    ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "' AND cod_tercero ='" & dtTercero.Rows(intContador1)("cod_ter") & "'", g_strConexion)

                intRegistros_novedad = dtNovedad.Rows.Count - 1

                For intContador2 = 0 To intRegistros_novedad

                    strBuscar = "bonificacion_" & dtNovedad.Rows(intContador2)("ide_bonificacion")
                    ' Bonificacion, horas extras, primas and descuento amounts are taken whole,
                    ' without prorating by days worked: a bonificacion of 50,000 adds 50,000.
                    .Cells(strBuscar).Value = Format(f_Val(dtNovedad.Rows(intContador2)("val_novedad_bonificacion")), "N0")

                    .Cells("val_devengado").Value = f_Val(.Cells("val_devengado").Value) + f_Val(.Cells(strBuscar).Value)
                Next
                '---------------------------
                'Novedad de horasextras
                '---------------------------
                dtNovedad = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_horasextras WHERE ide_periodo ='" & _
                    ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "' AND cod_tercero ='" & dtTercero.Rows(intContador1)("cod_ter") & "'", g_strConexion)

                intRegistros_novedad = dtNovedad.Rows.Count - 1

                For intContador2 = 0 To intRegistros_novedad

                    strBuscar = "horasextras_" & dtNovedad.Rows(intContador2)("ide_horasextras")
                    .Cells(strBuscar).Value = Format(f_Val(dtNovedad.Rows(intContador2)("val_novedad_horasextras")), "N0")

                    .Cells("val_devengado").Value = f_Val(.Cells("val_devengado").Value) + f_Val(.Cells(strBuscar).Value)
                Next
                '---------------------------
                'Novedad de Primas servicios
                '---------------------------
                dtNovedad = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_primas WHERE ide_periodo ='" & _
                    ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "' AND cod_tercero ='" & dtTercero.Rows(intContador1)("cod_ter") & "'", g_strConexion)

                intRegistros_novedad = dtNovedad.Rows.Count - 1

                For intContador2 = 0 To intRegistros_novedad

                    strBuscar = "primas_" & dtNovedad.Rows(intContador2)("ide_primas")
                    .Cells(strBuscar).Value = Format(f_Val(dtNovedad.Rows(intContador2)("val_novedad_primas")), "N0")

                    .Cells("val_devengado").Value = f_Val(.Cells("val_devengado").Value) + f_Val(.Cells(strBuscar).Value)
                Next
                ' All earnings are in at this point. With the figures above, 500,000 + 45,000 +
                ' 50,000 = 595,000, stored as N0 text.
                .Cells("val_devengado").Value = Format(.Cells("val_devengado").Value, "N0")
                '---------------------------
                'Novedad de Deduccion
                '---------------------------
                Dim m_dblDeduccion As Double
                ' A Dim inside a loop does not reset the variable in Visual Basic. This explicit
                ' zero is what keeps one employee's deductions from carrying into the next.
                m_dblDeduccion = 0
                dtNovedad = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_deduccion WHERE ide_periodo ='" & _
                                           ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "' AND cod_tercero ='" & dtTercero.Rows(intContador1)("cod_ter") & "'", g_strConexion)

                intRegistros_novedad = dtNovedad.Rows.Count - 1
                For intContador2 = 0 To intRegistros_novedad

                    strBuscar = "deduccion_" & dtNovedad.Rows(intContador2)("ide_deduccion")
                    ' Deductions are prorated: 80,000 with 15 of 30 days gives 40,000.
                    .Cells(strBuscar).Value = Format(f_Val(dtNovedad.Rows(intContador2)("val_novedad_deduccion")) / m_intDiasPeriodo * f_Val(.Cells("dia_trabajados").Value), "N0")


                    m_dblDeduccion = m_dblDeduccion + f_Val(.Cells(strBuscar).Value)

                Next

                '---------------------------
                'Novedad de descuento
                '---------------------------
                dtNovedad = SqlS.f_dtDataTable("SELECT * FROM nom_novedad_descuento WHERE ide_periodo ='" & _
                                           ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "' AND cod_tercero ='" & dtTercero.Rows(intContador1)("cod_ter") & "'", g_strConexion)

                intRegistros_novedad = dtNovedad.Rows.Count - 1
                For intContador2 = 0 To intRegistros_novedad

                    strBuscar = "descuento_" & dtNovedad.Rows(intContador2)("ide_descuento")
                    .Cells(strBuscar).Value = Format(f_Val(dtNovedad.Rows(intContador2)("val_novedad_descuento")), "N0")


                    ' Discounts go into the same total as deductions; a 10,000 discount brings it
                    ' to 50,000.
                    m_dblDeduccion = m_dblDeduccion + f_Val(.Cells(strBuscar).Value)

                Next

                ' Net pay is earnings minus deductions and discounts: 595,000 - 50,000 = 545,000.
                .Cells("net_pagado").Value = Format(f_Val(.Cells("val_devengado").Value) - m_dblDeduccion, "N0")


                dtCerrar(dtNovedad)
            End With
        Next

        dtCerrar(dtTercero)

    End Sub

    ''' <summary>
    ''' Appends columns to dgv for each novelty type found in the selected period: earnings groups
    ''' first, then val_devengado, then deduccion and descuento, then net_pagado. Each column is
    ''' named prefix_id, headed by the lowercased novelty name, right-aligned and formatted N0.
    ''' Asignar_Nomina_Grilla and Totalizar_Nomina write to these names.
    ''' </summary>
    Private Sub Crear_Estructura_Grilla(ByVal dgv As DataGridView)
        Dim dtTable As DataTable
        Dim m_intContador As Integer
        Dim strBuscar As String

        '-----------------------
        'Novedad de retroactivo
        '-----------------------
        dtTable = SqlS.f_dtDataTable("SELECT ide_retroactivo, nom_retroactivo FROM view_nom_tercero_novedad_retroactivo_sueldo WHERE ide_periodo ='" & ItemData(cboPeriodo) & "' GROUP BY ide_retroactivo, nom_retroactivo", g_strConexion)
        ' GROUP BY on the id and the name returns one row per novelty type, so each type gets one
        ' column.
        For m_intContador = 0 To dtTable.Rows.Count - 1
            With dgv

                strBuscar = "retroactivo_" & dtTable.Rows(m_intContador)("ide_retroactivo")
                .Columns.Add(strBuscar, dtTable.Rows(m_intContador)("nom_retroactivo").ToString.ToLower)
                .Columns(strBuscar).Width = 130
                .Columns(strBuscar).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strBuscar).DefaultCellStyle.Format = "N0"
            End With
        Next


        '-----------------------
        'Novedad de Incentivos
        '-----------------------
        dtTable = SqlS.f_dtDataTable("SELECT ide_incentivo, nom_incentivo FROM view_nom_tercero_novedad_incentivo WHERE ide_periodo ='" & ItemData(cboPeriodo) & "' GROUP BY ide_incentivo, nom_incentivo", g_strConexion)
        For m_intContador = 0 To dtTable.Rows.Count - 1
            With dgv

                strBuscar = "incentivo_" & dtTable.Rows(m_intContador)("ide_incentivo")
                .Columns.Add(strBuscar, dtTable.Rows(m_intContador)("nom_incentivo").ToString.ToLower)
                .Columns(strBuscar).Width = 130
                .Columns(strBuscar).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strBuscar).DefaultCellStyle.Format = "N0"
            End With
        Next

        '-----------------------
        'Novedad de Auxilio
        '-----------------------
        dtTable = SqlS.f_dtDataTable("SELECT ide_auxilio, nom_auxilio FROM view_nom_tercero_novedad_auxilio WHERE ide_periodo ='" & ItemData(cboPeriodo) & "' GROUP BY ide_auxilio, nom_auxilio", g_strConexion)
        For m_intContador = 0 To dtTable.Rows.Count - 1
            With dgv

                strBuscar = "auxilio_" & dtTable.Rows(m_intContador)("ide_auxilio")
                .Columns.Add(strBuscar, dtTable.Rows(m_intContador)("nom_auxilio").ToString.ToLower)
                .Columns(strBuscar).Width = 130
                .Columns(strBuscar).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strBuscar).DefaultCellStyle.Format = "N0"
            End With
        Next

        '-----------------------
        'Novedad de bonificacion
        '-----------------------
        dtTable = SqlS.f_dtDataTable("SELECT ide_bonificacion, nom_bonificacion FROM view_nom_tercero_novedad_bonificacion WHERE ide_periodo ='" & ItemData(cboPeriodo) & "' GROUP BY ide_bonificacion, nom_bonificacion", g_strConexion)
        For m_intContador = 0 To dtTable.Rows.Count - 1
            With dgv

                strBuscar = "bonificacion_" & dtTable.Rows(m_intContador)("ide_bonificacion")
                .Columns.Add(strBuscar, dtTable.Rows(m_intContador)("nom_bonificacion").ToString.ToLower)
                .Columns(strBuscar).Width = 130
                .Columns(strBuscar).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strBuscar).DefaultCellStyle.Format = "N0"
            End With
        Next

        '-----------------------
        'Novedad de horasextras
        '-----------------------
        dtTable = SqlS.f_dtDataTable("SELECT ide_horasextras, nom_horasextras FROM view_nom_tercero_novedad_horasextras WHERE ide_periodo ='" & ItemData(cboPeriodo) & "' GROUP BY ide_horasextras, nom_horasextras", g_strConexion)
        For m_intContador = 0 To dtTable.Rows.Count - 1
            With dgv

                strBuscar = "horasextras_" & dtTable.Rows(m_intContador)("ide_horasextras")
                .Columns.Add(strBuscar, dtTable.Rows(m_intContador)("nom_horasextras").ToString.ToLower)
                .Columns(strBuscar).Width = 130
                .Columns(strBuscar).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strBuscar).DefaultCellStyle.Format = "N0"
            End With
        Next

        '-----------------------
        'Novedad de primas
        '-----------------------
        dtTable = SqlS.f_dtDataTable("SELECT ide_aporte_primaservicios, nom_aporte_primaservicios FROM view_nom_tercero_novedad_primas WHERE ide_periodo ='" & ItemData(cboPeriodo) & "' GROUP BY ide_aporte_primaservicios, nom_aporte_primaservicios", g_strConexion)
        ' The id for primas columns comes from ide_aporte_primaservicios. Asignar_Nomina_Grilla
        ' and Totalizar_Nomina build primas_ names from ide_primas, so their cells resolve only
        ' when those values match.
        For m_intContador = 0 To dtTable.Rows.Count - 1
            With dgv

                strBuscar = "primas_" & dtTable.Rows(m_intContador)("ide_aporte_primaservicios")
                .Columns.Add(strBuscar, dtTable.Rows(m_intContador)("nom_aporte_primaservicios").ToString.ToLower)
                .Columns(strBuscar).Width = 130
                .Columns(strBuscar).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strBuscar).DefaultCellStyle.Format = "N0"
            End With
        Next

        '-----------------------
        'Devengado
        '-----------------------
        With dgv

            ' Placed after all earnings columns so the earned total follows its parts; the
            ' deduction columns come after it.
            .Columns.Add("val_devengado", "Salario Devengado")
            .Columns("val_devengado").Width = 130
            .Columns("val_devengado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("val_devengado").DefaultCellStyle.Format = "N0"
        End With


        '--------------------------
        'Novedad de deduccion
        '--------------------------
        dtTable = SqlS.f_dtDataTable("SELECT ide_deduccion, nom_deduccion FROM view_nom_tercero_novedad_deduccion WHERE ide_periodo ='" & ItemData(cboPeriodo) & "' GROUP BY ide_deduccion, nom_deduccion", g_strConexion)
        For m_intContador = 0 To dtTable.Rows.Count - 1

            With dgv
                strBuscar = "deduccion_" & dtTable.Rows(m_intContador)("ide_deduccion")
                .Columns.Add(strBuscar, dtTable.Rows(m_intContador)("nom_deduccion").ToString.ToLower)
                .Columns(strBuscar).Width = 130
                .Columns(strBuscar).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strBuscar).DefaultCellStyle.Format = "N0"
            End With
        Next


        '--------------------------
        'Novedad de descuento
        '--------------------------
        dtTable = SqlS.f_dtDataTable("SELECT ide_descuento, nom_descuento FROM view_nom_tercero_novedad_descuento WHERE ide_periodo ='" & ItemData(cboPeriodo) & "' GROUP BY ide_descuento, nom_descuento", g_strConexion)
        For m_intContador = 0 To dtTable.Rows.Count - 1

            With dgv
                strBuscar = "descuento_" & dtTable.Rows(m_intContador)("ide_descuento")
                .Columns.Add(strBuscar, dtTable.Rows(m_intContador)("nom_descuento").ToString.ToLower)
                .Columns(strBuscar).Width = 130
                .Columns(strBuscar).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strBuscar).DefaultCellStyle.Format = "N0"
            End With
        Next

        With dgv
            ' Added last, so net_pagado is the right-most column, 120 wide.
            .Columns.Add("net_pagado", "Neto Pagado")
            .Columns("net_pagado").Width = 120
            .Columns("net_pagado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("net_pagado").DefaultCellStyle.Format = "N0"

        End With
        dtCerrar(dtTable)

    End Sub

    ''' <summary>
    ''' Toggles the filter group from the menu or the toolbar, keeps the Buscar button's checked
    ''' state in step, lays out again and moves focus to the period combo.
    ''' </summary>
    Private Sub tsmBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmBuscar.Click
        grp.Visible = Not grp.Visible
        ' The Buscar button is fetched by name before its checked state is synced with the
        ' filter group.
        tsb = ts.Items("tsbBuscar")
        tsb.Checked = grp.Visible
        Call frm_Resize(Me, New System.EventArgs())

        cboPeriodo.Focus()
    End Sub

    ''' <summary>
    ''' Closes mdinomina, not only this form.
    ''' </summary>
    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        mdinomina.Close()
    End Sub


    ''' <summary>
    ''' Fills cboSeccion after InitializeComponent, because the combo must exist first.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Loads cboSeccion from nom_nomina_seccion. Picking a section fires
        ' cboSeccion_SelectedIndexChanged, which loads the periods.
        Call LlenarObjeto("nom_nomina_seccion", "nom_seccion", "ide_seccion", _
                          "", "nom_seccion", cboSeccion, g_strConexion, -1)

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Reloads the period list whenever the section changes.
    ''' </summary>
    Private Sub cboSeccion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSeccion.SelectedIndexChanged

            ' Clearing first means that when no section is selected there are also no periods, so
            ' btnBuscar_Click will ask for one.
            cboPeriodo.Items.Clear()

            If cboSeccion.SelectedIndex = -1 Then Exit Sub

        Dim dtTable As DataTable
        Dim m_intContador As Integer

        ' Offers only periods of the selected section whose start date falls in g_intAñoTrabajo.
        dtTable = SqlS.f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago " & _
                                   "WHERE ide_seccion ='" & ItemData(cboSeccion) & "' and YEAR(per_desde)='" & g_intAñoTrabajo & "'", g_strConexion)


            For m_intContador = 0 To dtTable.Rows.Count - 1
                ' Each item shows the start and end as dd - MMM - yyyy joined by a dash and
                ' carries ide_periodo, which ItemData returns to the queries.
                cboPeriodo.Items.Add(New ItemData(Format(dtTable.Rows(m_intContador)("per_desde"), "dd - MMM - yyyy") & " - " & Format(dtTable.Rows(m_intContador)("per_hasta"), "dd - MMM - yyyy"), dtTable.Rows(m_intContador)("ide_periodo")))
            Next

        
    End Sub

    ''' <summary>
    ''' Changing the period runs nothing; the grid refreshes only through btnBuscar, Nuevo or
    ''' Eliminar.
    ''' </summary>
    Private Sub cboPeriodo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPeriodo.SelectedIndexChanged
    End Sub
End Class
