' Lists the generated payroll for a chosen section and period, deletes it, and builds a printable
' payroll sheet for each tercero. Choosing a section in cboSeccion fills cboPeriodo with that
' section's periods, and a search then binds dgvNomina to the matching rows. Printing runs three
' steps in a fixed order on the print form's grid: Crear_Estructura_Grilla adds one column per
' novelty type, Asignar_Nomina_Grilla adds a prorated row per tercero, and Totalizar_Nomina
' appends a total row. Toolbar buttons are added when the form is activated and disposed when it
' is deactivated. Most actions re-check the "Seleccionar" permission and close the form when it is
' refused.
Imports SySObjects.SySQL
Public Class frmGenerarNomina
    ''' <summary>
    ''' Becomes True only at the end of frm_Shown. frm_Activated checks it so that it re-checks
    ''' permissions only on later activations, because Shown already does that check on the first
    ''' display.
    ''' </summary>
    Dim m_blnMostrado As Boolean
    Dim m_strSQL As String, m_strReporte As String
    ''' <summary>
    ''' Holds whichever toolbar button was assigned to it last. After VisibleMenu(True) that is the
    ''' Cerrar button, whose Checked stays False. tsmBuscar_Click reassigns it to the Buscar button.
    ''' frm_Resize reads tsb.Checked, so the layout follows the button this field currently points
    ''' to.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    Dim tsbSep As ToolStripSeparator


#Region "Para todos los formularios"

    ''' <summary>
    ''' Rebinds dgvNomina to the generated-payroll view, filtered by the selected period and section
    ''' and by car_actual = 'S', and sorted by name. When no period is chosen it returns early and
    ''' leaves the grid's current rows in place.
    ''' </summary>
    Private Sub Buscar_Nomina_Generada()
        Dim m_Sql As String

        If cboPeriodo.Text = "" Then Exit Sub

        m_Sql = "SELECT * FROM view_nom_generar_nomina_tercero "

        If cboPeriodo.Text <> "" Then
            m_Sql &= "WHERE ide_periodo ='" & pg.ItemData(cboPeriodo) & _
                     "' AND car_actual ='S' AND ide_seccion ='" & pg.ItemData(cboSeccion) & "' ORDER BY nom_ter"
        End If

        ' Load_Columns in frm_Load turns off AutoGenerateColumns, so this binding only fills the
        ' columns already defined on dgvNomina.
        With dgvNomina
            .DataSource = f_dsDataSet(m_Sql, "c", cn, Nothing)
            ' "c" must match the table name given to f_dsDataSet, or the grid binds to no table.
            .DataMember = "c"
        End With
        Call f_blnError("")
    End Sub

    ''' <summary>
    ''' Checks the section first, then the period, and focuses the first combo that is empty. It
    ''' loads the rows, then refreshes the permission state for the grid, and closes the form if
    ''' select permission is refused.
    ''' </summary>
    Friend Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click

        On Error GoTo E_Err

        If cboSeccion.Text = "" Then
            MsgBox("Debe seleccionar la sección.", MsgBoxStyle.Information, g_strApp)
            cboSeccion.Focus()
            Exit Sub
        End If

        If cboPeriodo.Text = "" Then
            MsgBox("Debe seleccionar el periodo de pago.", MsgBoxStyle.Information, g_strApp)
            cboPeriodo.Focus()
            Exit Sub
        End If

        Call Buscar_Nomina_Generada()

        ' This is the permission pattern used throughout the form. f_Permiso is asked about one
        ' action, its result goes to f_ActBarraGeneral together with ts, tsmRegistro and the grid,
        ' and the returned object exposes one flag per action.
        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.GENERAR_NOMINA, g_strConexion, dgvNomina), ts, tsmRegistro, dgvNomina).PermisoSelect Then
            Close()
        End If

' Successful runs also fall through to this label, so f_blnError("") runs after every search, not
' only after an error.
E_Err:
        f_blnError("")
        Exit Sub
    End Sub

    ''' <summary>
    ''' Hides ts and disposes the form as soon as it closes.
    ''' </summary>
    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ts.Visible = False
        Dispose()
    End Sub

    ''' <summary>
    ''' Puts grp at the top, centred horizontally, and hides it. It shows grp again only when tsb is
    ''' checked, and then places the grid 4 pixels below it. Otherwise the grid fills the whole
    ''' client area. For example, with a 1000x600 client area and a 400x80 grp, grp.Left becomes
    ''' 300, and the grid starts at y = 84 with a height of 516. On Error Resume Next skips any
    ''' failing step.
    ''' </summary>
    Private Sub frm_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize

        On Error Resume Next

        With grp
            .Top = 0
            ' The division gives a Double, which is rounded when assigned to the Integer Left. For
            ' example, a width of 1001 gives 500.5 - 200 = 300.5, which becomes 300.
            .Left = (ClientRectangle.Width / 2) - (.Width / 2)
            .Visible = False
        End With

        If Not tsb.Checked Then
            With dgvNomina
                .SetBounds(0, 0, ClientRectangle.Width, ClientRectangle.Height)
            End With
        Else
            grp.Visible = True
            With dgvNomina
                .SetBounds(0, grp.Height + 4, ClientRectangle.Width, ClientRectangle.Height - grp.Height - 4)
            End With
        End If
    End Sub

    ''' <summary>
    ''' With True, it adds five buttons (Nuevo, Eliminar, Buscar, Imprimir, Cerrar) and four
    ''' separators between them to ts. Each button's click is wired to the same handler its menu
    ''' item uses, and the menu images are set too. With False, it disposes items by name. On Error
    ''' Resume Next passes over any name that ts does not contain; tsbModificar and tsbSep5 are
    ''' never added here.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)

        On Error Resume Next

        With ts

            If Visible = True Then

                tsb = New ToolStripButton()
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = My.Resources.Recursos.nuevo24
                ' The button shares tsmNuevo_Click with the menu item, so permission checks and
                ' behaviour stay the same whichever one the user clicks.
                AddHandler tsb.Click, AddressOf Me.tsmNuevo_Click
                .Items.Add(tsb)

                tsmNuevo.Image = My.Resources.Recursos.nuevo24

                tsbSep = New ToolStripSeparator()
                tsbSep.Name = "tsbSep1"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton()
                tsb.Name = "tsbEliminar"
                tsb.Text = "Eliminar"
                tsb.Image = My.Resources.Recursos.eliminar24
                AddHandler tsb.Click, AddressOf Me.tsmEliminar_Click
                .Items.Add(tsb)

                tsmEliminar.Image = My.Resources.Recursos.eliminar24

                tsbSep = New ToolStripSeparator()
                tsbSep.Name = "tsbSep2"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton()
                tsb.Name = "tsbBuscar"
                tsb.Text = "Buscar"
                tsb.Image = My.Resources.Recursos.buscar24
                ' The Buscar button starts with the current visibility of grp, so the search
                ' panel's toggle state survives a deactivate/activate cycle that recreates the
                ' buttons.
                tsb.Checked = grp.Visible
                AddHandler tsb.Click, AddressOf Me.tsmBuscar_Click
                .Items.Add(tsb)

                tsmBuscar.Image = My.Resources.Recursos.buscar24

                tsbSep = New ToolStripSeparator()
                tsbSep.Name = "tsbSep3"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton()
                tsb.Name = "tsbImprimir"
                tsb.Text = "Imprimir"
                tsb.Image = My.Resources.Recursos.imprimir24
                AddHandler tsb.Click, AddressOf Me.tsmImprimir_Click
                .Items.Add(tsb)

                tsmImprimir.Image = My.Resources.Recursos.imprimir24

                tsbSep = New ToolStripSeparator()
                tsbSep.Name = "tsbSep4"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton()
                tsb.Name = "tsbCerrar"
                tsb.Text = "Cerrar"
                tsb.Image = My.Resources.Recursos.cerrar24
                ' tsmCerrar_Click has no Handles clause, so this AddHandler is its only connection
                ' shown.
                AddHandler tsb.Click, AddressOf Me.tsmCerrar_Click
                .Items.Add(tsb)
            Else
                ' Buttons are looked up by the Name values given above, so renaming a button
                ' during creation means renaming it here too.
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

    ''' <summary>
    ''' Pairs with frm_Activated: one removes the buttons and the other adds them, which keeps ts
    ''' from collecting a duplicate set each time the form regains focus.
    ''' </summary>
    Private Sub frm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        Call VisibleMenu(False)
        frmActivo = Nothing
    End Sub

    ''' <summary>
    ''' Shows ts, marks this form as frmActivo and rebuilds its buttons before re-checking select
    ''' permission.
    ''' </summary>
    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ts.Visible = True
        frmActivo = Me
        Call VisibleMenu(True)

        If m_blnMostrado = True Then
            If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.GENERAR_NOMINA, g_strConexion, dgvNomina), ts, tsmRegistro, dgvNomina).PermisoSelect Then
                Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' A failure to load the button image is ignored. On Error GoTo 0 then turns error handling
    ''' off, so a missing column name among the four hidden ones raises an error instead of being
    ''' skipped. Setting AutoGenerateColumns to False keeps later DataSource binding from adding a
    ''' column for every field in the view.
    ''' </summary>
    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error Resume Next

        btnBuscar.Image = My.Resources.Recursos.buscar16

        On Error GoTo 0
        With Me
            .WindowState = FormWindowState.Maximized
            With .dgvNomina
                .Columns("ide_nomina").Visible = False
                .Columns("per_cerrado").Visible = False
                .Columns("cod_ter").Visible = False
                .Columns("ide_periodo").Visible = False
                .AutoGenerateColumns = False
            End With
        End With
    End Sub

    ''' <summary>
    ''' Runs frm_Resize once so grp and the grid get their first layout, then checks select
    ''' permission.
    ''' </summary>
    Private Sub frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ts.Visible = True

        Call frm_Resize(Me, New System.EventArgs)
        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.GENERAR_NOMINA, g_strConexion, dgvNomina), ts, tsmRegistro, dgvNomina).PermisoSelect Then
            Close()
        End If
        ' The code after Close still runs when permission is refused, since there is no Exit Sub
        ' here.
        Me.WindowState = FormWindowState.Maximized

        ' From this point frm_Activated also re-checks permissions.
        m_blnMostrado = True

    End Sub

    Sub Cerrar()
        Me.Close()
    End Sub

    ''' <summary>
    ''' frm_Resize recomputes grp.Visible from tsb.Checked, so the visibility after this call
    ''' follows tsb rather than this toggle alone.
    ''' </summary>
    Sub Buscar()
        grp.Visible = Not grp.Visible
        Call frm_Resize(Me, New System.EventArgs)
    End Sub

    ''' <summary>
    ''' Closes mdinomina itself, not only this form.
    ''' </summary>
    Sub Salir()
        mdinomina.Close()
    End Sub

    ''' <summary>
    ''' Needs insert permission. It clears the shared g_blnEditando flag before opening
    ''' frmGenerarNominaRegistro as a modal dialog, and reloads the grid only when that dialog
    ''' returns OK. Select permission is checked again afterwards.
    ''' </summary>
    Public Sub tsmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click

        If Not f_ActBarraGeneral(f_Permiso("Insertar", Variables.GENERAR_NOMINA, g_strConexion, dgvNomina), ts, tsmRegistro, dgvNomina).PermisoInsert Then
            Exit Sub
        End If

        g_blnEditando = False

        With frmGenerarNominaRegistro
            If .ShowDialog = DialogResult.OK Then
                Call Buscar_Nomina_Generada()
            End If
        End With

        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.GENERAR_NOMINA, g_strConexion, dgvNomina), ts, tsmRegistro, dgvNomina).PermisoSelect Then
            Me.Close()
        End If

    End Sub

    Private Sub tsmCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns at once on an empty grid or without delete permission. It blocks the delete when the
    ''' current row's per_cerrado is "S" and asks for confirmation, with No as the default button.
    ''' It then deletes inside a transaction, commits, and reloads the grid.
    ''' </summary>
    Private Sub tsmEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click

        On Error GoTo E_Err

        If dgvNomina.RowCount = 0 Then Exit Sub

        If Not f_ActBarraGeneral(f_Permiso("delete", Variables.GENERAR_NOMINA, g_strConexion, dgvNomina), ts, tsmRegistro, dgvNomina).PermisoDelete Then
            Exit Sub
        End If

        ' per_cerrado is read from a column hidden in frm_Load, so it must stay in the grid's
        ' columns even though users never see it.
        If dgvNomina.Item("per_cerrado", dgvNomina.CurrentRow.Index).Value = "S" Then
            MsgBox("La nómina no se puede eliminar, por que ya fue cancelada.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, g_strApp)
            Exit Sub
        End If

        If MsgBox("Desea eliminar la nómina generada.", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, g_strApp) = MsgBoxResult.No Then
            Exit Sub
        End If

        g_Tran = cn.BeginTransaction

        ' The filter is the current row's period and section only, so every generated row for that
        ' period and section is removed, not just the selected tercero.
        f_intSQL("DELETE FROM nom_generar_nomina WHERE ide_periodo ='" & dgvNomina.Item("ide_periodo", dgvNomina.CurrentRow.Index).Value & "' AND " & _
                 "ide_seccion ='" & dgvNomina.Item("ide_seccion", dgvNomina.CurrentRow.Index).Value & "'", cn, g_Tran)

        g_Tran.Commit()

        Call Buscar_Nomina_Generada()

        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.GENERAR_NOMINA, g_strConexion, dgvNomina), ts, tsmRegistro, dgvNomina).PermisoSelect Then
            Close()
            Exit Sub
        End If

' Successful deletes also reach this label. DeshacerTransaccion runs only when f_blnError returns
' True.
E_Err:
        If f_blnError("") Then
            DeshacerTransaccion(g_Tran)
        End If

        Exit Sub
    End Sub

    ''' <summary>
    ''' Builds the print form's grid, fills it and shows it modally. Crear_Estructura_Grilla must
    ''' run before Asignar_Nomina_Grilla, because the fill writes into columns named by type id that
    ''' only the structure step creates. Setting RowCount to 0 clears rows left in that grid from an
    ''' earlier print.
    ''' </summary>
    Private Sub tsmImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmImprimir.Click

        On Error GoTo E_Err
        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.GENERAR_NOMINA, g_strConexion, dgvNomina), ts, tsmRegistro, dgvNomina).PermisoSelect Then
            Close()
            Exit Sub
        End If

        With frmGenerarNominaImprimir

            Call Crear_Estructura_Grilla(.dgvNomina)
            .dgvNomina.RowCount = 0

            Dim dtTable As DataTable, intDiasPeriodo As Integer

            dtTable = f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE ide_periodo ='" & pg.ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "'", g_strConexion)
            ' The period length counts both end dates, then is raised to at least 30. For example,
            ' a period of day 1 to day 15 gives 15, which becomes 30, while a 31-day period stays
            ' 31. Salary and prorated novelties are divided by this number.
            intDiasPeriodo = DateDiff(DateInterval.Day, CDate(dtTable.Rows.Item(0).Item("per_desde")), CDate(dtTable.Rows.Item(0).Item("per_hasta"))) + 1

            If intDiasPeriodo < 30 Then
                intDiasPeriodo = 30
            End If

            Asignar_Nomina_Grilla(.dgvNomina, intDiasPeriodo)

            ' The unqualified dgvNomina here is this form's list grid, so the total row depends on
            ' whether a search loaded rows, not on the print grid's row count.
            If dgvNomina.RowCount <> 0 Then
                Call Totalizar_Nomina(.dgvNomina)
            End If

            .ShowDialog()

        End With

E_Err:
        f_blnError("")
        Exit Sub
    End Sub

    ''' <summary>
    ''' Appends one row and fills it with column totals. Each f_dblCalcularTotal call gets the
    ''' column index and row bounds 0 to RowCount - 2, the last data row, because the new total row
    ''' sits at RowCount - 1. Dynamic columns are found by querying the same period's novelty tables
    ''' and rebuilding the prefix_id names that Asignar_Nomina_Grilla used.
    ''' </summary>
    Private Sub Totalizar_Nomina(ByVal dgv As DataGridView)

        Dim dtTable As DataTable, i As Integer, strField As String, dgvFont As Font
        ' The total row uses the grid's font family, one point smaller and bold.
        dgvFont = New Font(dgv.Font.Name, dgv.Font.Size - 1, FontStyle.Bold)

        dgv.Rows.Add()

        With dgv
            .Rows(dgv.RowCount - 1).Cells("val_salario").Value = f_dblCalcularTotal(dgv, 0, .Columns("val_salario").Index, .RowCount - 2, .Columns("val_salario").Index)
            .Rows(dgv.RowCount - 1).Cells("bas_devengado").Value = f_dblCalcularTotal(dgv, 0, .Columns("bas_devengado").Index, .RowCount - 2, .Columns("bas_devengado").Index)

            dtTable = f_dtDataTable("SELECT * FROM nom_novedad_retroactivo WHERE ide_periodo ='" & pg.ItemData(cboPeriodo) & "'", g_strConexion)

            ' These tables can hold one record per tercero, so a type that appears several times
            ' only recomputes and rewrites the same column total.
            For i = 0 To dtTable.Rows.Count - 1
                strField = "retroactivo_" & dtTable.Rows.Item(i).Item("ide_retroactivo")
                .Rows(dgv.RowCount - 1).Cells(strField).Value = f_dblCalcularTotal(dgv, 0, .Columns(strField).Index, .RowCount - 2, .Columns(strField).Index)
            Next

            ' This query takes the period as a parameter. The adapter is built from the connection
            ' string, so Fill opens and closes its own connection.
            Dim daIncentivo As New SqlClient.SqlDataAdapter("SELECT * FROM nom_novedad_incentivo WHERE ide_periodo = @ide_periodo", g_strConexion)
            daIncentivo.SelectCommand.Parameters.AddWithValue("@ide_periodo", pg.ItemData(cboPeriodo))
            dtTable = New DataTable
            daIncentivo.Fill(dtTable)

            For i = 0 To dtTable.Rows.Count - 1
                strField = "incentivo_" & dtTable.Rows.Item(i).Item("ide_incentivo")
                .Rows(dgv.RowCount - 1).Cells(strField).Value = f_dblCalcularTotal(dgv, 0, .Columns(strField).Index, .RowCount - 2, .Columns(strField).Index)
            Next

            dtTable = f_dtDataTable("SELECT * FROM nom_novedad_auxilio WHERE ide_periodo ='" & pg.ItemData(cboPeriodo) & "'", g_strConexion)

            For i = 0 To dtTable.Rows.Count - 1
                strField = "auxilio_" & dtTable.Rows.Item(i).Item("ide_auxilio")
                .Rows(dgv.RowCount - 1).Cells(strField).Value = f_dblCalcularTotal(dgv, 0, .Columns(strField).Index, .RowCount - 2, .Columns(strField).Index)
            Next

            dtTable = f_dtDataTable("SELECT * FROM nom_novedad_bonificacion WHERE ide_periodo ='" & pg.ItemData(cboPeriodo) & "'", g_strConexion)

            For i = 0 To dtTable.Rows.Count - 1
                strField = "bonificacion_" & dtTable.Rows.Item(i).Item("ide_bonificacion")
                .Rows(dgv.RowCount - 1).Cells(strField).Value = f_dblCalcularTotal(dgv, 0, .Columns(strField).Index, .RowCount - 2, .Columns(strField).Index)
            Next

            dtTable = f_dtDataTable("SELECT * FROM nom_novedad_horasextras WHERE ide_periodo ='" & pg.ItemData(cboPeriodo) & "'", g_strConexion)

            For i = 0 To dtTable.Rows.Count - 1
                strField = "horasextras_" & dtTable.Rows.Item(i).Item("ide_horasextras")
                .Rows(dgv.RowCount - 1).Cells(strField).Value = f_dblCalcularTotal(dgv, 0, .Columns(strField).Index, .RowCount - 2, .Columns(strField).Index)
            Next

            dtTable = f_dtDataTable("SELECT * FROM nom_novedad_primas WHERE ide_periodo ='" & pg.ItemData(cboPeriodo) & "'", g_strConexion)

            For i = 0 To dtTable.Rows.Count - 1
                strField = "primas_" & dtTable.Rows.Item(i).Item("ide_primas")
                .Rows(dgv.RowCount - 1).Cells(strField).Value = f_dblCalcularTotal(dgv, 0, .Columns(strField).Index, .RowCount - 2, .Columns(strField).Index)
            Next

            dtTable = f_dtDataTable("SELECT * FROM nom_novedad_deduccion WHERE ide_periodo ='" & pg.ItemData(cboPeriodo) & "'", g_strConexion)

            For i = 0 To dtTable.Rows.Count - 1
                strField = "deduccion_" & dtTable.Rows.Item(i).Item("ide_deduccion")
                .Rows(dgv.RowCount - 1).Cells(strField).Value = f_dblCalcularTotal(dgv, 0, .Columns(strField).Index, .RowCount - 2, .Columns(strField).Index)
            Next

            dtTable = f_dtDataTable("SELECT * FROM nom_novedad_descuento WHERE ide_periodo ='" & pg.ItemData(cboPeriodo) & "'", g_strConexion)

            For i = 0 To dtTable.Rows.Count - 1
                strField = "descuento_" & dtTable.Rows.Item(i).Item("ide_descuento")
                .Rows(dgv.RowCount - 1).Cells(strField).Value = f_dblCalcularTotal(dgv, 0, .Columns(strField).Index, .RowCount - 2, .Columns(strField).Index)
            Next

            .Rows(dgv.RowCount - 1).Cells("val_devengado").Value = f_dblCalcularTotal(dgv, 0, .Columns("val_devengado").Index, .RowCount - 2, .Columns("val_devengado").Index)
            .Rows(dgv.RowCount - 1).Cells("net_pagado").Value = f_dblCalcularTotal(dgv, 0, .Columns("net_pagado").Index, .RowCount - 2, .Columns("net_pagado").Index)
            ' The "TOTAL" label goes in the name column, found by index so it lines up with the
            ' name cells of the data rows.
            .Rows(dgv.RowCount - 1).Cells(.Columns("nom_ter").Index).Value = "TOTAL"

        End With

        ' Styling is set on the row itself, so only the total row is beige, bold and highlighted.
        With dgv.Rows(dgv.RowCount - 1)
            .DefaultCellStyle.BackColor = Color.Beige
            .DefaultCellStyle.Font = dgvFont
            .DefaultCellStyle.ForeColor = SystemColors.MenuHighlight
        End With
    End Sub

    ''' <summary>
    ''' Adds one row per tercero in the selected section with car_actual 'S', salary year g_intAño
    ''' and est_tercero 1 or 2, sorted by name. Base pay is val_salario / m_intDiasPeriodo *
    ''' dia_trabajados. Retroactivo, incentivo, auxilio and deduccion amounts are prorated the same
    ''' way, while bonificacion, horasextras, primas and descuento amounts are taken whole. Earnings
    ''' add to val_devengado, and deductions and discounts are subtracted to give net_pagado.
    ''' </summary>
    Private Sub Asignar_Nomina_Grilla(ByVal dgv As DataGridView, ByVal m_intDiasPeriodo As Integer)

        Dim dblAuxiliar As Double, dtTerceros As DataTable, dtTable As DataTable, i As Integer, j As Integer, strColumn As String

        dtTerceros = f_dtDataTable("SELECT * FROM view_nom_tercero_salario WHERE ide_seccion ='" & pg.ItemData(cboSeccion, cboSeccion.SelectedIndex) & "' AND car_actual ='S' AND " & _
                                   "año_salario ='" & g_intAño & "' AND (est_tercero = '1' OR est_tercero ='2') ORDER BY nom_ter", g_strConexion)

        For i = 0 To dtTerceros.Rows.Count - 1

            dgv.Rows.Add()
            ' Collects this tercero's deductions and discounts. It is reset for each row so one
            ' person's amounts don't carry into the next.
            dblAuxiliar = 0

            With dgv.Rows(dgv.RowCount - 1)
                .Cells("cod_ter").Value = dtTerceros.Rows.Item(i).Item("cod_ter")
                .Cells("nit_ter").Value = dtTerceros.Rows.Item(i).Item("nit_ter")
                .Cells("nom_ter").Value = dtTerceros.Rows.Item(i).Item("nom_ter")
                .Cells("val_salario").Value = dtTerceros.Rows.Item(i).Item("val_salario")
                .Cells("dia_trabajados").Value = dtTerceros.Rows.Item(i).Item("dia_trabajados")
                ' For example, a salary of 1,200,000 over a 30-day period with 15 days worked
                ' gives 600,000.
                .Cells("bas_devengado").Value = (f_Val(.Cells("val_salario").Value) / m_intDiasPeriodo) * f_Val(.Cells("dia_trabajados").Value)
                ' val_devengado starts equal to the base pay, and the earning loops below add to
                ' it.
                .Cells("val_devengado").Value = (f_Val(.Cells("val_salario").Value) / m_intDiasPeriodo) * f_Val(.Cells("dia_trabajados").Value)

                dtTable = f_dtDataTable("SELECT * FROM nom_novedad_retroactivo WHERE ide_periodo ='" & pg.ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "' AND " & _
                                        "cod_tercero ='" & dtTerceros.Rows.Item(i).Item("cod_ter") & "'", g_strConexion)

                For j = 0 To dtTable.Rows.Count - 1
                    strColumn = "retroactivo_" & dtTable.Rows.Item(j).Item("ide_retroactivo")
                    ' Each amount is formatted with "N0" before it is stored and read back through
                    ' f_Val for the running sum, so rounding happens per item. For example, 90,000
                    ' prorated for 15 of 30 days adds 45,000.
                    .Cells(strColumn).Value = Format((f_Val(dtTable.Rows.Item(j).Item("val_novedad_retroactivo")) / m_intDiasPeriodo) * f_Val(.Cells("dia_trabajados").Value), "N0")
                    .Cells("val_devengado").Value = f_Val(.Cells("val_devengado").Value) + f_Val(.Cells(strColumn).Value)
                Next

                dtTable = f_dtDataTable("SELECT * FROM nom_novedad_incentivo WHERE ide_periodo ='" & pg.ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "' AND " & _
                                        "cod_tercero ='" & dtTerceros.Rows.Item(i).Item("cod_ter") & "'", g_strConexion)

                For j = 0 To dtTable.Rows.Count - 1
                    strColumn = "incentivo_" & dtTable.Rows.Item(j).Item("ide_incentivo")
                    .Cells(strColumn).Value = Format((f_Val(dtTable.Rows.Item(j).Item("val_novedad_incentivo")) / m_intDiasPeriodo) * f_Val(.Cells("dia_trabajados").Value), "N0")
                    .Cells("val_devengado").Value = f_Val(.Cells("val_devengado").Value) + f_Val(.Cells(strColumn).Value)
                Next

                dtTable = f_dtDataTable("SELECT * FROM nom_novedad_auxilio WHERE ide_periodo ='" & pg.ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "' AND " & _
                                        "cod_tercero ='" & dtTerceros.Rows.Item(i).Item("cod_ter") & "'", g_strConexion)

                For j = 0 To dtTable.Rows.Count - 1
                    strColumn = "auxilio_" & dtTable.Rows.Item(j).Item("ide_auxilio")
                    .Cells(strColumn).Value = Format((f_Val(dtTable.Rows.Item(j).Item("val_novedad_auxilio")) / m_intDiasPeriodo) * f_Val(.Cells("dia_trabajados").Value), "N0")
                    .Cells("val_devengado").Value = f_Val(.Cells("val_devengado").Value) + f_Val(.Cells(strColumn).Value)
                Next

                dtTable = f_dtDataTable("SELECT * FROM nom_novedad_bonificacion WHERE ide_periodo ='" & pg.ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "' AND " & _
                                        "cod_tercero ='" & dtTerceros.Rows.Item(i).Item("cod_ter") & "'", g_strConexion)

                For j = 0 To dtTable.Rows.Count - 1
                    strColumn = "bonificacion_" & dtTable.Rows.Item(j).Item("ide_bonificacion")
                    ' Bonuses are not scaled by days worked. A bonus of 50,000 adds the full
                    ' 50,000, giving 695,000 in the example above.
                    .Cells(strColumn).Value = Format(f_Val(dtTable.Rows.Item(j).Item("val_novedad_bonificacion")), "N0")
                    .Cells("val_devengado").Value = f_Val(.Cells("val_devengado").Value) + f_Val(.Cells(strColumn).Value)
                Next

                dtTable = f_dtDataTable("SELECT * FROM nom_novedad_horasextras WHERE ide_periodo ='" & pg.ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "' AND " & _
                                        "cod_tercero ='" & dtTerceros.Rows.Item(i).Item("cod_ter") & "'", g_strConexion)

                For j = 0 To dtTable.Rows.Count - 1
                    strColumn = "horasextras_" & dtTable.Rows.Item(j).Item("ide_horasextras")
                    .Cells(strColumn).Value = Format(f_Val(dtTable.Rows.Item(j).Item("val_novedad_horasextras")), "N0")
                    .Cells("val_devengado").Value = f_Val(.Cells("val_devengado").Value) + f_Val(.Cells(strColumn).Value)
                Next

                dtTable = f_dtDataTable("SELECT * FROM nom_novedad_primas WHERE ide_periodo ='" & pg.ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "' AND " & _
                                        "cod_tercero ='" & dtTerceros.Rows.Item(i).Item("cod_ter") & "'", g_strConexion)

                For j = 0 To dtTable.Rows.Count - 1
                    strColumn = "primas_" & dtTable.Rows.Item(j).Item("ide_primas")
                    .Cells(strColumn).Value = Format(f_Val(dtTable.Rows.Item(j).Item("val_novedad_primas")), "N0")
                    .Cells("val_devengado").Value = f_Val(.Cells("val_devengado").Value) + f_Val(.Cells(strColumn).Value)
                Next

                ' Formatted before the deduction loops, so net_pagado is computed from this
                ' formatted earned amount.
                .Cells("val_devengado").Value = Format(.Cells("val_devengado").Value, "N0")

                dtTable = f_dtDataTable("SELECT * FROM nom_novedad_deduccion WHERE ide_periodo ='" & pg.ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "' AND " & _
                                        "cod_tercero ='" & dtTerceros.Rows.Item(i).Item("cod_ter") & "'", g_strConexion)

                For j = 0 To dtTable.Rows.Count - 1
                    strColumn = "deduccion_" & dtTable.Rows.Item(j).Item("ide_deduccion")
                    ' Deductions are prorated like earnings. For example, 48,000 for 15 of 30 days
                    ' adds 24,000.
                    .Cells(strColumn).Value = Format((f_Val(dtTable.Rows.Item(j).Item("val_novedad_deduccion")) / m_intDiasPeriodo) * f_Val(.Cells("dia_trabajados").Value), "N0")
                    dblAuxiliar = dblAuxiliar + f_Val(.Cells(strColumn).Value)
                Next

                dtTable = f_dtDataTable("SELECT * FROM nom_novedad_descuento WHERE ide_periodo ='" & pg.ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "' AND " & _
                                        "cod_tercero ='" & dtTerceros.Rows.Item(i).Item("cod_ter") & "'", g_strConexion)

                For j = 0 To dtTable.Rows.Count - 1
                    strColumn = "descuento_" & dtTable.Rows.Item(j).Item("ide_descuento")
                    .Cells(strColumn).Value = Format(f_Val(dtTable.Rows.Item(j).Item("val_novedad_descuento")), "N0")
                    dblAuxiliar = dblAuxiliar + f_Val(.Cells(strColumn).Value)
                Next

                ' With the example values (695,000 earned, a 24,000 deduction and a 10,000
                ' discount), net_pagado is 661,000.
                .Cells("net_pagado").Value = Format(f_Val(.Cells("val_devengado").Value) - dblAuxiliar, "N0")

            End With

            Call dtCerrar(dtTable)

        Next

        Call dtCerrar(dtTerceros)

    End Sub

    ''' <summary>
    ''' Appends columns in a fixed order: retroactivo, incentivo, auxilio, bonificacion, horasextras
    ''' and primas types, then val_devengado, then deduccion and descuento types, then net_pagado.
    ''' Each distinct type for the period gets a column named prefix_id, with the lowercased type
    ''' name as header, right alignment and "N0" format. The other two print steps find their cells
    ''' through these names.
    ''' </summary>
    Private Sub Crear_Estructura_Grilla(ByVal dgv As DataGridView)

        Dim dtTable As DataTable, i As Integer, strColumn As String

        ' GROUP BY gives one row per type even when many terceros have it, so each type produces a
        ' single column.
        dtTable = f_dtDataTable("SELECT ide_retroactivo, nom_retroactivo FROM view_nom_tercero_novedad_retroactivo_sueldo WHERE ide_periodo ='" & pg.ItemData(cboPeriodo) & "' GROUP BY ide_retroactivo, nom_retroactivo", g_strConexion)

        For i = 0 To dtTable.Rows.Count - 1
            With dgv
                strColumn = "retroactivo_" & dtTable.Rows.Item(i).Item("ide_retroactivo")
                .Columns.Add(strColumn, dtTable.Rows.Item(i).Item("nom_retroactivo").ToString.ToLower)
                .Columns(strColumn).Width = 130
                .Columns(strColumn).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strColumn).DefaultCellStyle.Format = "N0"
            End With
        Next

        dtTable = f_dtDataTable("SELECT ide_incentivo, nom_incentivo FROM view_nom_tercero_novedad_incentivo WHERE ide_periodo ='" & pg.ItemData(cboPeriodo) & "' GROUP BY ide_incentivo, nom_incentivo", g_strConexion)

        For i = 0 To dtTable.Rows.Count - 1
            With dgv
                strColumn = "incentivo_" & dtTable.Rows.Item(i).Item("ide_incentivo")
                .Columns.Add(strColumn, dtTable.Rows.Item(i).Item("nom_incentivo").ToString.ToLower)
                .Columns(strColumn).Width = 130
                .Columns(strColumn).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strColumn).DefaultCellStyle.Format = "N0"
            End With
        Next

        dtTable = f_dtDataTable("SELECT ide_auxilio, nom_auxilio FROM view_nom_tercero_novedad_auxilio WHERE ide_periodo ='" & pg.ItemData(cboPeriodo) & "' GROUP BY ide_auxilio, nom_auxilio", g_strConexion)

        For i = 0 To dtTable.Rows.Count - 1
            With dgv
                strColumn = "auxilio_" & dtTable.Rows.Item(i).Item("ide_auxilio")
                .Columns.Add(strColumn, dtTable.Rows.Item(i).Item("nom_auxilio").ToString.ToLower)
                .Columns(strColumn).Width = 130
                .Columns(strColumn).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strColumn).DefaultCellStyle.Format = "N0"
            End With
        Next

        dtTable = f_dtDataTable("SELECT ide_bonificacion, nom_bonificacion FROM view_nom_tercero_novedad_bonificacion WHERE ide_periodo ='" & pg.ItemData(cboPeriodo) & "' GROUP BY ide_bonificacion, nom_bonificacion", g_strConexion)

        For i = 0 To dtTable.Rows.Count - 1
            With dgv
                strColumn = "bonificacion_" & dtTable.Rows.Item(i).Item("ide_bonificacion")
                .Columns.Add(strColumn, dtTable.Rows.Item(i).Item("nom_bonificacion").ToString.ToLower)
                .Columns(strColumn).Width = 130
                .Columns(strColumn).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strColumn).DefaultCellStyle.Format = "N0"
            End With
        Next

        dtTable = f_dtDataTable("SELECT ide_horasextras, nom_horasextras FROM view_nom_tercero_novedad_horasextras WHERE ide_periodo ='" & pg.ItemData(cboPeriodo) & "' GROUP BY ide_horasextras, nom_horasextras", g_strConexion)

        For i = 0 To dtTable.Rows.Count - 1
            With dgv
                strColumn = "horasextras_" & dtTable.Rows.Item(i).Item("ide_horasextras")
                .Columns.Add(strColumn, dtTable.Rows.Item(i).Item("nom_horasextras").ToString.ToLower)
                .Columns(strColumn).Width = 130
                .Columns(strColumn).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strColumn).DefaultCellStyle.Format = "N0"
            End With
        Next

        dtTable = f_dtDataTable("SELECT ide_aporte_primaservicios, nom_aporte_primaservicios FROM view_nom_tercero_novedad_primas WHERE ide_periodo ='" & pg.ItemData(cboPeriodo) & "' GROUP BY ide_aporte_primaservicios, nom_aporte_primaservicios", g_strConexion)

        For i = 0 To dtTable.Rows.Count - 1
            With dgv
                strColumn = "primas_" & dtTable.Rows.Item(i).Item("ide_aporte_primaservicios")
                .Columns.Add(strColumn, dtTable.Rows.Item(i).Item("nom_aporte_primaservicios").ToString.ToLower)
                .Columns(strColumn).Width = 130
                .Columns(strColumn).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strColumn).DefaultCellStyle.Format = "N0"
            End With
        Next

        ' Placed after all earning types and before the deduction types, so the printed sheet
        ' reads as earnings, subtotal, deductions and net.
        dgv.Columns.Add("val_devengado", "Salario Devengado")
        dgv.Columns("val_devengado").Width = 130
        dgv.Columns("val_devengado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgv.Columns("val_devengado").DefaultCellStyle.Format = "N0"

        dtTable = f_dtDataTable("SELECT ide_deduccion, nom_deduccion FROM view_nom_tercero_novedad_deduccion WHERE ide_periodo ='" & pg.ItemData(cboPeriodo) & "' GROUP BY ide_deduccion, nom_deduccion", g_strConexion)

        For i = 0 To dtTable.Rows.Count - 1
            With dgv
                strColumn = "deduccion_" & dtTable.Rows.Item(i).Item("ide_deduccion")
                .Columns.Add(strColumn, dtTable.Rows.Item(i).Item("nom_deduccion").ToString.ToLower)
                .Columns(strColumn).Width = 130
                .Columns(strColumn).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strColumn).DefaultCellStyle.Format = "N0"
            End With
        Next

        dtTable = f_dtDataTable("SELECT ide_descuento, nom_descuento FROM view_nom_tercero_novedad_descuento WHERE ide_periodo ='" & pg.ItemData(cboPeriodo) & "' GROUP BY ide_descuento, nom_descuento", g_strConexion)

        For i = 0 To dtTable.Rows.Count - 1
            With dgv
                strColumn = "descuento_" & dtTable.Rows.Item(i).Item("ide_descuento")
                .Columns.Add(strColumn, dtTable.Rows.Item(i).Item("nom_descuento").ToString.ToLower)
                .Columns(strColumn).Width = 130
                .Columns(strColumn).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(strColumn).DefaultCellStyle.Format = "N0"
            End With
        Next

        dgv.Columns.Add("net_pagado", "Neto Pagado")
        dgv.Columns("net_pagado").Width = 120
        dgv.Columns("net_pagado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgv.Columns("net_pagado").DefaultCellStyle.Format = "N0"

        Call dtCerrar(dtTable)

    End Sub

    ''' <summary>
    ''' Toggles grp and points tsb at the Buscar button, setting its check to match grp. It then
    ''' re-runs frm_Resize, which reads that check to place grp and the grid, and moves focus to the
    ''' period combo.
    ''' </summary>
    Private Sub tsmBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmBuscar.Click

        grp.Visible = Not grp.Visible

        tsb = CType(ts.Items("tsbBuscar"), ToolStripButton)
        tsb.Checked = grp.Visible

        Call frm_Resize(Me, New System.EventArgs)

        cboPeriodo.Focus()
    End Sub

    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        mdinomina.Close()
    End Sub

#End Region

#Region "Particulares del formulario"

    ''' <summary>
    ''' Fills cboSeccion right after InitializeComponent, so sections are available before the form
    ''' loads.
    ''' </summary>
    Public Sub New()


        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Call LlenarObjeto("nom_nomina_seccion", "nom_seccion", "ide_seccion", "", "nom_seccion", cboSeccion, g_strConexion, -1)
    End Sub


    ''' <summary>
    ''' Clears the periods first, so a period from the previous section never stays selectable. When
    ''' a section is chosen, it adds each of that section's periods as an ItemData, pairing the text
    ''' "start - end" (each date formatted "dd - MMM - yyyy") with its ide_periodo.
    ''' </summary>
    Private Sub cboSeccion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSeccion.SelectedIndexChanged

        cboPeriodo.Items.Clear()

        If cboSeccion.SelectedIndex <> -1 Then

            Dim dtTable As DataTable, i As Integer

            dtTable = f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE ide_seccion ='" & pg.ItemData(cboSeccion) & "'", g_strConexion)

            For i = 0 To dtTable.Rows.Count - 1
                cboPeriodo.Items.Add(New ItemData(Format(dtTable.Rows.Item(i).Item("per_desde"), "dd - MMM - yyyy") & " - " & Format(dtTable.Rows.Item(i).Item("per_hasta"), "dd - MMM - yyyy"), dtTable.Rows.Item(i).Item("ide_periodo")))
            Next

        End If

    End Sub

#End Region


End Class
