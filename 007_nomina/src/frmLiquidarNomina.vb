' Lists the payroll liquidations stored for a chosen section and period. From here the user can
' add one through frmLiquidarNominaRegistro, delete a whole period's liquidation inside a
' transaction, or print it. Printing fills the grid of frmGenerarNominaImprimir in a fixed order:
' Crear_Estructura_Grilla adds one column per novelty id found for the period,
' Asignar_Nomina_Grilla adds one prorated row per worker and addresses cells by those column
' names, and Totalizar_Nomina appends a summary row. Toolbar buttons are created on each
' activation and disposed on deactivation. After each data change the permission check runs again,
' and the form closes when select rights are missing.
Imports System.Data.SqlClient
Imports System.Data
Imports SySObjects.SqlScripts
Imports SySObjects.SqlStatement
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports FirebirdSql.Data.FirebirdClient
Imports System.Math

Public Class frmLiquidarNomina

    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Set only at the end of frm_Shown. Until then frm_Activated skips its permission check,
    ''' because Shown performs the first one.
    ''' </summary>
    Dim m_blnMostrado As Boolean
    Dim m_strSQL As String
    ''' <summary>
    ''' Crystal selection formula built in Buscar_Nomina_Luquidar. It matches ide_periodo with LIKE
    ''' and a trailing * wildcard, so any period id that starts with the selected one qualifies.
    ''' </summary>
    Dim m_strReporte As String
    ''' <summary>
    ''' Shared by the menu builder and the layout code. VisibleMenu reuses it while creating each
    ''' button and finally points it at the Buscar button, whose Checked state frm_Resize and
    ''' tsmBuscar_Click read to decide whether grp is shown.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    Dim tsbSep As ToolStripSeparator
    ''' <summary>
    ''' Rebinds dgvNomina to the liquidation view, filtered by the selected period and section and
    ''' ordered by worker name. When the period text is empty nothing is queried, so the grid keeps
    ''' its current rows. Values pass through f_strTexto so embedded quotes are doubled inside the
    ''' SQL literals.
    ''' </summary>
    Private Sub Buscar_Nomina_Luquidar()
        If cboPeriodo.Text = "" Then Exit Sub
        Dim m_strSQL As String = "SELECT * FROM view_nom_liquidar_nomina "
        If cboPeriodo.Text <> "" Then
            m_strSQL = m_strSQL + "WHERE ide_periodo ='" & f_strTexto(ItemData(cboPeriodo, cboPeriodo.SelectedIndex)) & "'" & _
                                " AND ide_seccion ='" & f_strTexto(ItemData(cboSeccion, cboSeccion.SelectedIndex)) & "'" & _
                                "ORDER BY nom_tercero"
            m_strReporte = "{view_nom_nomina.ide_periodo} LIKE '" & ItemData(cboPeriodo, cboPeriodo.SelectedIndex) & "*'"
        End If
        ' The data set table is named "c", and DataMember must use the same name for the grid to
        ' show it.
        With Me.dgvNomina
            .DataSource = f_dsDataSet(m_strSQL, "c", cn, Nothing)
            .DataMember = "c"
        End With
' This label is reached by falling through, so f_blnError runs after every search.
Salir:
        f_blnError()
    End Sub

    ''' <summary>
    ''' Escapes text for a SQL string literal by doubling each single quote. For example, ab'c
    ''' becomes ab''c, which the server reads back as the original text.
    ''' </summary>
    Private Function f_strTexto(ByVal valor As Object) As String
        Return Convert.ToString(valor).Replace("'", "''")
    End Function

    ''' <summary>
    ''' Checks the section first and then the period, focusing the first empty combo and stopping
    ''' there. The grid loads only when both are chosen. Afterwards the toolbar is refreshed for the
    ''' select permission, and the form closes when that permission is missing. Errors jump to the
    ''' label, which normal completion also reaches.
    ''' </summary>
    Friend Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        On Error GoTo ERR_btnBuscar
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

        Buscar_Nomina_Luquidar()

        With f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.LIQUIDAR_NOMINA, g_strConexion, New Object() {dgvNomina}), ts, tsmRegistro, dgvNomina)
            If Not .PermisoSelect Then Me.Close()
        End With
ERR_btnBuscar:
        f_blnError()
        Exit Sub
    End Sub

    ''' <summary>
    ''' Hides ts and disposes the form once it has closed.
    ''' </summary>
    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ts.Visible = False
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Centers grp horizontally at the top and hides it, then shows it again only when the Buscar
    ''' button is checked. With grp shown, the grid starts 4 pixels below it: for a client area 600
    ''' high and grp 80 high, the grid gets top 84 and height 516. Otherwise the grid fills the
    ''' whole client area.
    ''' </summary>
    Private Sub frm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

        ' Errors are ignored here, which covers resizes that happen before VisibleMenu has
        ' assigned tsb, such as the one caused by maximizing in frm_Load.
        On Error Resume Next
        With grp

            .Top = 0
            .Left = Me.ClientRectangle.Width / 2 - .Width / 2

            .Visible = False

        End With

        If Not tsb.Checked Then

            With dgvNomina
                .SetBounds((0), (0), Me.ClientRectangle.Width, Me.ClientRectangle.Height)
            End With

        Else
            grp.Visible = True
            With dgvNomina
                .SetBounds((0), (grp.Height + 4), Me.ClientRectangle.Width, Me.ClientRectangle.Height - grp.Height - 4)
            End With

        End If

    End Sub

    ''' <summary>
    ''' When Visible is True, adds the form's buttons to ts (Nuevo, Eliminar, Buscar, Imprimir and
    ''' Cerrar, with named separators between them), wiring each to the same handler as its menu
    ''' item. When False, disposes them by name. Names are the only link between creation and
    ''' removal, so a renamed button must be renamed in both branches. Errors are ignored, so each
    ''' disposal is attempted even if an earlier lookup fails.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        On Error Resume Next
        With ts
            If Visible Then

                tsb = New ToolStripButton()
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = My.Resources.Recursos.nuevo24
                AddHandler tsb.Click, AddressOf tsmNuevo_Click
                .Items.Add(tsb)
                tsmNuevo.Image = My.Resources.Recursos.nuevo24

                tsbSep = New ToolStripSeparator()
                tsbSep.Name = "tsbSep1"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton()
                tsb.Name = "tsbEliminar"
                tsb.Text = "Eliminar"
                tsb.Image = My.Resources.Recursos.eliminar24
                AddHandler tsb.Click, AddressOf tsmEliminar_Click
                .Items.Add(tsb)
                tsmEliminar.Image = My.Resources.Recursos.eliminar24

                tsbSep = New ToolStripSeparator()
                tsbSep.Name = "tsbSep2"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton()
                tsb.Name = "tsbBuscar"
                tsb.Text = "Buscar"
                tsb.Image = My.Resources.Recursos.buscar24
                ' The button starts checked exactly when grp is currently visible, which keeps the
                ' two in step across activations.
                tsb.Checked = grp.Visible
                AddHandler tsb.Click, AddressOf tsmBuscar_Click
                .Items.Add(tsb)
                tsmBuscar.Image = My.Resources.Recursos.buscar24

                tsbSep = New ToolStripSeparator()
                tsbSep.Name = "tsbSep3"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton()
                tsb.Name = "tsbImprimir"
                tsb.Text = "Imprimir"
                tsb.Image = My.Resources.Recursos.imprimir24
                AddHandler tsb.Click, AddressOf tsmImprimir_Click
                .Items.Add(tsb)
                tsmImprimir.Image = My.Resources.Recursos.imprimir24

                tsbSep = New ToolStripSeparator()
                tsbSep.Name = "tsbSep4"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton()
                tsb.Name = "tsbCerrar"
                tsb.Text = "Cerrar"
                tsb.Image = My.Resources.Recursos.cerrar24
                AddHandler tsb.Click, AddressOf tsmCerrar_Click
                .Items.Add(tsb)
                ' Leaves tsb pointing at the Buscar button rather than the last button created,
                ' because the layout code reads tsb.Checked.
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

    ''' <summary>
    ''' Removing the buttons here and adding them again in frm_Activated keeps ts showing only the
    ''' active form's buttons. frmActivo is cleared here and set on activation.
    ''' </summary>
    Private Sub frm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        VisibleMenu(False)
        frmActivo = Nothing
    End Sub
    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ts.Visible = True
        frmActivo = Me
        VisibleMenu()

        ' Skipped on the first activation, which happens before frm_Shown has run its own
        ' permission check.
        If m_blnMostrado Then
            With f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.LIQUIDAR_NOMINA, g_strConexion, New Object() {dgvNomina}), ts, tsmRegistro, dgvNomina)
                If Not .PermisoSelect Then Me.Close()
            End With

        End If

    End Sub

    ''' <summary>
    ''' Hides the identifier columns and turns off automatic column generation before any data is
    ''' bound, so binding in Buscar_Nomina_Luquidar shows only the grid's designed columns. Only
    ''' loading the button image tolerates errors; On Error GoTo 0 restores normal error handling
    ''' for the rest.
    ''' </summary>
    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        Me.btnBuscar.Image = My.Resources.Recursos.buscar16

        On Error GoTo 0
        Me.WindowState = FormWindowState.Maximized
        With Me.dgvNomina
            .Columns("ide_nomina").Visible = False
            .Columns("per_cerrado").Visible = False
            .Columns("cod_tercero").Visible = False
            .Columns("ide_periodo").Visible = False
            .AutoGenerateColumns = False
        End With

    End Sub

    ''' <summary>
    ''' Lays out the form once it is visible and runs the first permission check. Only then does it
    ''' set m_blnMostrado, so later activations repeat the check.
    ''' </summary>
    Private Sub frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ts.Visible = True
        frm_Resize(Me, New System.EventArgs)

        With f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.LIQUIDAR_NOMINA, g_strConexion, New Object() {dgvNomina}), ts, tsmRegistro, dgvNomina)
            If Not .PermisoSelect Then Me.Close()
        End With
        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True

    End Sub

    Public Sub Cerrar()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Toggles grp and reapplies the layout through frm_Resize.
    ''' </summary>
    Public Sub Buscar()
        grp.Visible = Not grp.Visible
        frm_Resize(Me, New System.EventArgs)
    End Sub

    ''' <summary>
    ''' Closes mdinomina rather than this form.
    ''' </summary>
    Public Sub Salir()
        mdinomina.Close()
    End Sub

    ''' <summary>
    ''' Requires insert permission. g_blnEditando is cleared before frmLiquidarNominaRegistro is
    ''' shown, and the list reloads only when that dialog returns OK. The select permission is
    ''' checked again afterwards, and the form closes if it is missing.
    ''' </summary>
    Public Sub tsmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click

        With f_ActBarraGeneral(f_Permiso("Insertar", Variables.LIQUIDAR_NOMINA, g_strConexion, New Object() {dgvNomina}), ts, tsmRegistro, dgvNomina)

            If .PermisoInsert Then
                g_blnEditando = False
                If frmLiquidarNominaRegistro.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    Me.Buscar_Nomina_Luquidar()
                End If

                With f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.LIQUIDAR_NOMINA, g_strConexion, New Object() {dgvNomina}), ts, tsmRegistro, dgvNomina)

                    If Not .PermisoSelect Then Me.Close()
                End With

            End If

        End With

    End Sub

    Private Sub tsmCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Deletes the liquidation of the current row's period after four gates: the grid must have
    ''' rows, delete permission must be granted, per_cerrado must not be "S", and the user must
    ''' answer Yes to a prompt whose default button is No.
    ''' </summary>
    Private Sub tsmEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        On Error GoTo ErrorTSM

        If dgvNomina.RowCount = 0 Then Exit Sub

        With f_ActBarraGeneral(f_Permiso("delete", Variables.LIQUIDAR_NOMINA, g_strConexion, New Object() {dgvNomina}), ts, tsmRegistro, dgvNomina)

            If Not .PermisoDelete Then Exit Sub

            If Me.dgvNomina.Item("per_cerrado", dgvNomina.CurrentRow.Index).Value = "S" Then
                MsgBox("La nómina no se puede eliminar, por que ya fue cancelada.", MsgBoxStyle.Information, g_strApp)
                Exit Sub
            End If

            If MsgBox("Desea eliminar la nómina generada.", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, g_strApp) = MsgBoxResult.No Then
                Exit Sub
            End If

            ' The delete runs inside g_Tran and is committed before the reload. If any step raises
            ' an error, control reaches ErrorTSM, and when f_blnError returns True the transaction
            ' is passed to DeshacerTransaccion.
            g_Tran = cn.BeginTransaction
            ' The filter is the period alone, so every nom_liquidar_nomina row with that
            ' ide_periodo is removed, whichever section it belongs to.
            Call f_intSQL("DELETE FROM nom_liquidar_nomina WHERE ide_periodo ='" & f_strTexto(dgvNomina.Item("ide_periodo", dgvNomina.CurrentRow.Index).Value) & "'", cn, g_Tran)

            g_Tran.Commit()

            Buscar_Nomina_Luquidar()

            With f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.LIQUIDAR_NOMINA, g_strConexion, New Object() {dgvNomina}), ts, tsmRegistro, dgvNomina)

                If Not .PermisoSelect Then Me.Close()
            End With
        End With
' Normal completion also falls through to this label.
ErrorTSM:
        If f_blnError() Then DeshacerTransaccion(g_Tran)
        Exit Sub
    End Sub

    ''' <summary>
    ''' Adds the print grid's dynamic columns, one per distinct novelty id recorded for the selected
    ''' period. Each is named prefix plus id, for instance retroactivo_ followed by the id, with the
    ''' novelty name lowercased as its header. Earnings groups come first, then val_devengado, then
    ''' deductions and discounts, then net_pagado. Asignar_Nomina_Grilla and Totalizar_Nomina
    ''' address cells by these exact names, so this must run first. The fixed columns they also use,
    ''' such as cod_ter and bas_devengado, are not added here and must already exist on the grid.
    ''' </summary>
    Private Sub Crear_Estructura_Grilla(ByVal dgv As DataGridView)

        Dim dt As DataTable
        Dim m_int As Integer
        Dim m_str As String

        ' GROUP BY collapses repeated id and name pairs, so each novelty id yields a single
        ' column. A novelty type with no rows for the period adds no columns.
        dt = f_dtDataTable("SELECT ide_retroactivo, nom_retroactivo FROM view_nom_tercero_novedad_retroactivo_sueldo" & _
                            " WHERE ide_periodo ='" & f_strTexto(ItemData(cboPeriodo)) & "'" & _
                            " GROUP BY ide_retroactivo, nom_retroactivo", g_strConexion)
        For m_int = 0 To dt.Rows.Count - 1
            With dgv
                m_str = "retroactivo_" & dt.Rows(m_int).Item("ide_retroactivo")
                .Columns.Add(m_str, dt.Rows(m_int).Item("nom_retroactivo").ToString.ToLower)
                .Columns(m_str).Width = 130
                .Columns(m_str).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(m_str).DefaultCellStyle.Format = "N0"
            End With
        Next

        dt = f_dtDataTable("SELECT ide_incentivo, nom_incentivo FROM view_nom_tercero_novedad_incentivo" & _
                            " WHERE ide_periodo ='" & f_strTexto(ItemData(cboPeriodo)) & "'" & _
                            " GROUP BY ide_incentivo, nom_incentivo", g_strConexion)
        For m_int = 0 To dt.Rows.Count - 1
            With dgv
                m_str = "incentivo_" & dt.Rows(m_int).Item("ide_incentivo")
                .Columns.Add(m_str, dt.Rows(m_int).Item("nom_incentivo").ToString.ToLower)
                .Columns(m_str).Width = 130
                .Columns(m_str).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(m_str).DefaultCellStyle.Format = "N0"
            End With
        Next

        dt = f_dtDataTable("SELECT ide_auxilio, nom_auxilio FROM view_nom_tercero_novedad_auxilio" & _
                            " WHERE ide_periodo ='" & f_strTexto(ItemData(cboPeriodo)) & "'" & _
                            " GROUP BY ide_auxilio, nom_auxilio", g_strConexion)
        For m_int = 0 To dt.Rows.Count - 1
            With dgv
                m_str = "auxilio_" & dt.Rows(m_int).Item("ide_auxilio")
                .Columns.Add(m_str, dt.Rows(m_int).Item("nom_auxilio").ToString.ToLower)
                .Columns(m_str).Width = 130
                .Columns(m_str).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(m_str).DefaultCellStyle.Format = "N0"
            End With
        Next


        dt = f_dtDataTable("SELECT ide_bonificacion, nom_bonificacion FROM view_nom_tercero_novedad_bonificacion" & _
                            " WHERE ide_periodo ='" & f_strTexto(ItemData(cboPeriodo)) & "'" & _
                            " GROUP BY ide_bonificacion, nom_bonificacion", g_strConexion)

        For m_int = 0 To dt.Rows.Count - 1
            With dgv
                m_str = "bonificacion_" & dt.Rows(m_int).Item("ide_bonificacion")
                .Columns.Add(m_str, dt.Rows(m_int).Item("nom_bonificacion").ToString.ToLower)
                .Columns(m_str).Width = 130
                .Columns(m_str).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(m_str).DefaultCellStyle.Format = "N0"
            End With
        Next

        dt = f_dtDataTable("SELECT ide_horasextras, nom_horasextras FROM view_nom_tercero_novedad_horasextras" & _
                            " WHERE ide_periodo ='" & f_strTexto(ItemData(cboPeriodo)) & "'" & _
                            " GROUP BY ide_horasextras, nom_horasextras", g_strConexion)

        For m_int = 0 To dt.Rows.Count - 1
            With dgv
                m_str = "horasextras_" & dt.Rows(m_int).Item("ide_horasextras")
                .Columns.Add(m_str, dt.Rows(m_int).Item("nom_horasextras").ToString.ToLower)
                .Columns(m_str).Width = 130
                .Columns(m_str).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(m_str).DefaultCellStyle.Format = "N0"
            End With
        Next

        dt = f_dtDataTable("SELECT ide_novedad_primas, nom_aporte_primaservicios FROM view_nom_tercero_novedad_primas" & _
                            " WHERE ide_periodo ='" & f_strTexto(ItemData(cboPeriodo)) & "'" & _
                            " GROUP BY ide_novedad_primas, nom_aporte_primaservicios", g_strConexion)
        For m_int = 0 To dt.Rows.Count - 1
            With dgv
                m_str = "primas_" & dt.Rows(m_int).Item("ide_novedad_primas")
                .Columns.Add(m_str, dt.Rows(m_int).Item("nom_aporte_primaservicios").ToString.ToLower)
                .Columns(m_str).Width = 130
                .Columns(m_str).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(m_str).DefaultCellStyle.Format = "N0"
            End With
        Next

        dt = f_dtDataTable("SELECT ide_novedad_vacaciones, nom_aporte_vacaciones FROM view_nom_tercero_novedad_vacaciones" & _
                            " WHERE ide_periodo ='" & f_strTexto(ItemData(cboPeriodo)) & "'" & _
                            " GROUP BY ide_novedad_vacaciones, nom_aporte_vacaciones", g_strConexion)
        For m_int = 0 To dt.Rows.Count - 1
            With dgv
                m_str = "vacaciones_" & dt.Rows(m_int).Item("ide_novedad_vacaciones")
                .Columns.Add(m_str, dt.Rows(m_int).Item("nom_aporte_vacaciones").ToString.ToLower)
                .Columns(m_str).Width = 130
                .Columns(m_str).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(m_str).DefaultCellStyle.Format = "N0"
            End With
        Next

        ' Added after all earnings columns, so the devengado total sits between what is earned and
        ' what is withheld.
        With dgv
            .Columns.Add("val_devengado", "Salario Devengado")
            .Columns("val_devengado").Width = 130
            .Columns("val_devengado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("val_devengado").DefaultCellStyle.Format = "N0"
        End With

        dt = f_dtDataTable("SELECT ide_deduccion, nom_deduccion FROM view_nom_tercero_novedad_deduccion" & _
                            " WHERE ide_periodo ='" & f_strTexto(ItemData(cboPeriodo)) & "'" & _
                            " GROUP BY ide_deduccion, nom_deduccion", g_strConexion)
        For m_int = 0 To dt.Rows.Count - 1
            With dgv
                m_str = "deduccion_" & dt.Rows(m_int).Item("ide_deduccion")
                .Columns.Add(m_str, dt.Rows(m_int).Item("nom_deduccion").ToString.ToLower)
                .Columns(m_str).Width = 130
                .Columns(m_str).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(m_str).DefaultCellStyle.Format = "N0"
            End With
        Next

        dt = f_dtDataTable("SELECT ide_descuento, nom_descuento FROM view_nom_tercero_novedad_descuento" & _
                            " WHERE ide_periodo ='" & f_strTexto(ItemData(cboPeriodo)) & "'" & _
                            " GROUP BY ide_descuento, nom_descuento", g_strConexion)
        For m_int = 0 To dt.Rows.Count - 1
            With dgv
                m_str = "descuento_" & dt.Rows(m_int).Item("ide_descuento")
                .Columns.Add(m_str, dt.Rows(m_int).Item("nom_descuento").ToString.ToLower)
                .Columns(m_str).Width = 130
                .Columns(m_str).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(m_str).DefaultCellStyle.Format = "N0"
            End With
        Next

        With dgv
            .Columns.Add("net_pagado", "Neto Pagado")
            .Columns("net_pagado").Width = 120
            .Columns("net_pagado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("net_pagado").DefaultCellStyle.Format = "N0"
        End With

        dtCerrar(dt)
    End Sub

    ''' <summary>
    ''' Adds one grid row per worker liquidated in the selected section and period. m_intDiasPeriodo
    ''' is the period length, which tsmImprimir_Click floors at 30. Base pay is salary divided by
    ''' the period days, times days worked. Retroactivos, incentivos, auxilios and deducciones are
    ''' prorated the same way, while bonificaciones, horas extras, primas, vacaciones and descuentos
    ''' are taken at full value. Each novelty cell is addressed by the name Crear_Estructura_Grilla
    ''' built, so a novelty id without such a column raises an error.
    ''' </summary>
    Private Sub Asignar_Nomina_Grilla(ByVal dgv As DataGridView, ByVal m_intDiasPeriodo As Integer)
        Dim m_intAux As Integer
        Dim m_int As Integer
        Dim m_strAux As String, m_dblRowDeduciones As Double
        Dim dt As DataTable, dtNovedad As DataTable

        dt = f_dtDataTable("SELECT * FROM nom_liquidar_nomina" & _
                            " WHERE ide_seccion ='" & f_strTexto(ItemData(cboSeccion)) & "'" & _
                            " AND ide_periodo ='" & f_strTexto(ItemData(cboPeriodo)) & "'" & _
                            " ORDER BY nom_tercero", g_strConexion)

        With dt
            For m_intAux = 0 To .Rows.Count - 1
                dgv.Rows.Add()
                ' Withholdings are accumulated per worker, so the total restarts at zero for each
                ' row.
                m_dblRowDeduciones = 0

                With dgv.Rows(dgv.RowCount - 1)
                    .Cells("cod_ter").Value = dt.Rows(m_intAux).Item("cod_tercero")
                    .Cells("nit_ter").Value = dt.Rows(m_intAux).Item("nit_tercero")
                    .Cells("nom_ter").Value = dt.Rows(m_intAux).Item("nom_tercero")
                    .Cells("val_salario").Value = dt.Rows(m_intAux).Item("sal_basico")
                    .Cells("dia_trabajados").Value = dt.Rows(m_intAux).Item("dia_trabajados")

                    'Calcular salario básico del trabajador en base a la cantidad de días trabajados
                    .Cells("bas_devengado").Value = f_Val(.Cells("val_salario").Value) / m_intDiasPeriodo * f_Val(.Cells("dia_trabajados").Value)
                    ' val_devengado starts from the same prorated base and is then increased by
                    ' each earning. Example: a salary of 1,200,000 with 15 of 30 days worked gives
                    ' 600,000.
                    .Cells("val_devengado").Value = f_Val(.Cells("val_salario").Value) / m_intDiasPeriodo * f_Val(.Cells("dia_trabajados").Value)

                    dtNovedad = f_dtDataTable("SELECT * FROM nom_novedad_retroactivo" & _
                                            " WHERE ide_periodo ='" & f_strTexto(ItemData(cboPeriodo, cboPeriodo.SelectedIndex)) & "'" & _
                                            " AND cod_tercero ='" & f_strTexto(dt.Rows(m_intAux).Item("cod_tercero")) & "'", g_strConexion)

                    For m_int = 0 To dtNovedad.Rows.Count - 1
                        m_strAux = "retroactivo_" & dtNovedad.Rows(m_int).Item("ide_retroactivo")
                        ' Each amount is formatted with N0 before it is added, so it is rounded to
                        ' whole units, and f_Val is applied to the formatted text. A retroactivo
                        ' of 90,000 with 15 of 30 days stores 45,000 and raises devengado to
                        ' 645,000.
                        .Cells(m_strAux).Value = Format(f_Val(dtNovedad.Rows(m_int).Item("val_novedad_retroactivo")) / m_intDiasPeriodo * f_Val(.Cells("dia_trabajados").Value), "N0")
                        .Cells("val_devengado").Value = f_Val((.Cells("val_devengado").Value)) + f_Val(.Cells(m_strAux).Value)
                    Next

                    dtNovedad = f_dtDataTable("SELECT * FROM nom_novedad_incentivo" & _
                                            " WHERE ide_periodo ='" & f_strTexto(ItemData(cboPeriodo, cboPeriodo.SelectedIndex)) & "'" & _
                                            " AND cod_tercero ='" & f_strTexto(dt.Rows(m_intAux).Item("cod_tercero")) & "'", g_strConexion)

                    For m_int = 0 To dtNovedad.Rows.Count - 1
                        m_strAux = "incentivo_" & dtNovedad.Rows(m_int).Item("ide_incentivo")
                        .Cells(m_strAux).Value = Format(f_Val(dtNovedad.Rows(m_int).Item("val_novedad_incentivo")) / m_intDiasPeriodo * f_Val(.Cells("dia_trabajados").Value), "N0")
                        .Cells("val_devengado").Value = f_Val((.Cells("val_devengado").Value)) + f_Val(.Cells(m_strAux).Value)
                    Next

                    dtNovedad = f_dtDataTable("SELECT * FROM nom_novedad_auxilio" & _
                                            " WHERE ide_periodo ='" & f_strTexto(ItemData(cboPeriodo, cboPeriodo.SelectedIndex)) & "'" & _
                                            " AND cod_tercero ='" & f_strTexto(dt.Rows(m_intAux).Item("cod_tercero")) & "'", g_strConexion)

                    For m_int = 0 To dtNovedad.Rows.Count - 1
                        m_strAux = "auxilio_" & dtNovedad.Rows(m_int).Item("ide_auxilio")
                        .Cells(m_strAux).Value = Format(f_Val(dtNovedad.Rows(m_int).Item("val_novedad_auxilio")) / m_intDiasPeriodo * f_Val(.Cells("dia_trabajados").Value), "N0")
                        .Cells("val_devengado").Value = f_Val((.Cells("val_devengado").Value)) + f_Val(.Cells(m_strAux).Value)
                    Next

                    dtNovedad = f_dtDataTable("SELECT * FROM nom_novedad_bonificacion" & _
                                            " WHERE ide_periodo ='" & f_strTexto(ItemData(cboPeriodo, cboPeriodo.SelectedIndex)) & "'" & _
                                            " AND cod_tercero ='" & f_strTexto(dt.Rows(m_intAux).Item("cod_tercero")) & "'", g_strConexion)
                    For m_int = 0 To dtNovedad.Rows.Count - 1
                        m_strAux = "bonificacion_" & dtNovedad.Rows(m_int).Item("ide_bonificacion")
                        ' Bonificaciones, like the three groups after them, are not prorated. A
                        ' 50,000 bonus adds the full 50,000, taking devengado in the example from
                        ' 645,000 to 695,000.
                        .Cells(m_strAux).Value = Format(f_Val(dtNovedad.Rows(m_int).Item("val_novedad_bonificacion")), "N0")
                        .Cells("val_devengado").Value = f_Val((.Cells("val_devengado").Value)) + f_Val(.Cells(m_strAux).Value)
                    Next

                    dtNovedad = f_dtDataTable("SELECT * FROM nom_novedad_horasextras" & _
                                            " WHERE ide_periodo ='" & f_strTexto(ItemData(cboPeriodo, cboPeriodo.SelectedIndex)) & "'" & _
                                            " AND cod_tercero ='" & f_strTexto(dt.Rows(m_intAux).Item("cod_tercero")) & "'", g_strConexion)
                    For m_int = 0 To dtNovedad.Rows.Count - 1
                        m_strAux = "horasextras_" & dtNovedad.Rows(m_int).Item("ide_horasextras")
                        .Cells(m_strAux).Value = Format(f_Val(dtNovedad.Rows(m_int).Item("val_novedad_horasextras")), "N0")
                        .Cells("val_devengado").Value = f_Val((.Cells("val_devengado").Value)) + f_Val(.Cells(m_strAux).Value)
                    Next

                    dtNovedad = f_dtDataTable("SELECT * FROM nom_novedad_primas" & _
                                            " WHERE ide_periodo ='" & f_strTexto(ItemData(cboPeriodo, cboPeriodo.SelectedIndex)) & "'" & _
                                            " AND cod_tercero ='" & f_strTexto(dt.Rows(m_intAux).Item("cod_tercero")) & "'", g_strConexion)
                    For m_int = 0 To dtNovedad.Rows.Count - 1
                        m_strAux = "primas_" & dtNovedad.Rows(m_int).Item("ide_novedad_primas")
                        .Cells(m_strAux).Value = Format(f_Val(dtNovedad.Rows(m_int).Item("val_novedad_primas")), "N0")
                        .Cells("val_devengado").Value = f_Val((.Cells("val_devengado").Value)) + f_Val(.Cells(m_strAux).Value)
                    Next

                    dtNovedad = f_dtDataTable("SELECT * FROM nom_novedad_vacaciones" & _
                                            " WHERE ide_periodo ='" & f_strTexto(ItemData(cboPeriodo, cboPeriodo.SelectedIndex)) & "'" & _
                                            " AND cod_tercero ='" & f_strTexto(dt.Rows(m_intAux).Item("cod_tercero")) & "'", g_strConexion)
                    For m_int = 0 To dtNovedad.Rows.Count - 1
                        m_strAux = "vacaciones_" & dtNovedad.Rows(m_int).Item("ide_novedad_vacaciones")
                        .Cells(m_strAux).Value = Format(f_Val(dtNovedad.Rows(m_int).Item("val_novedad_vacaciones")), "N0")
                        .Cells("val_devengado").Value = f_Val((.Cells("val_devengado").Value)) + f_Val(.Cells(m_strAux).Value)
                    Next

                    ' From here on val_devengado holds the N0 text, which the net pay line reads
                    ' back through f_Val.
                    .Cells("val_devengado").Value = Format(.Cells("val_devengado").Value, "N0")

                    dtNovedad = f_dtDataTable("SELECT * FROM nom_novedad_deduccion" & _
                                            " WHERE ide_periodo ='" & f_strTexto(ItemData(cboPeriodo, cboPeriodo.SelectedIndex)) & "'" & _
                                            " AND cod_tercero ='" & f_strTexto(dt.Rows(m_intAux).Item("cod_tercero")) & "'", g_strConexion)
                    For m_int = 0 To dtNovedad.Rows.Count - 1
                        m_strAux = "deduccion_" & dtNovedad.Rows(m_int).Item("ide_deduccion")
                        ' Deductions are prorated like the base: 48,000 with 15 of 30 days gives
                        ' 24,000. The result is added to the row's withholdings, not subtracted
                        ' from devengado.
                        .Cells(m_strAux).Value = Format(f_Val(dtNovedad.Rows(m_int).Item("val_novedad_deduccion")) / m_intDiasPeriodo * f_Val(.Cells("dia_trabajados").Value), "N0")
                        m_dblRowDeduciones = m_dblRowDeduciones + f_Val(.Cells(m_strAux).Value)
                    Next

                    dtNovedad = f_dtDataTable("SELECT * FROM nom_novedad_descuento" & _
                                            " WHERE ide_periodo ='" & f_strTexto(ItemData(cboPeriodo, cboPeriodo.SelectedIndex)) & "'" & _
                                            " AND cod_tercero ='" & f_strTexto(dt.Rows(m_intAux).Item("cod_tercero")) & "'", g_strConexion)
                    For m_int = 0 To dtNovedad.Rows.Count - 1
                        m_strAux = "descuento_" & dtNovedad.Rows(m_int).Item("ide_descuento")
                        ' Descuentos are taken at full value, so a 10,000 discount brings the
                        ' withholdings in the example to 34,000.
                        .Cells(m_strAux).Value = Format(f_Val(dtNovedad.Rows(m_int).Item("val_novedad_descuento")), "N0")
                        m_dblRowDeduciones = m_dblRowDeduciones + f_Val(.Cells(m_strAux).Value)
                    Next

                    ' Net pay is devengado minus withholdings: 695,000 minus 34,000 gives 661,000.
                    .Cells("net_pagado").Value = Format(f_Val(.Cells("val_devengado").Value) - m_dblRowDeduciones, "N0")

                    dtCerrar(dtNovedad)
                End With

            Next

        End With

        dtCerrar(dt)

    End Sub

    ''' <summary>
    ''' Appends a summary row labelled TOTAL in nom_ter, holding the column totals of the rows above
    ''' it. Each call to f_dblCalcularTotal gets the range from row 0 to RowCount - 2, which after
    ''' Rows.Add is the last worker row, so the new row is not counted in its own total. Novelty ids
    ''' are read again from the novelty tables without grouping, so an id that appears for several
    ''' workers just recomputes the same cell.
    ''' </summary>
    Private Sub Totalizar_Nomina(ByVal dgv As DataGridView)
        Dim dt As DataTable
        Dim m_int As Integer, m_strNov As String
        ' Bold and one point smaller than the grid's font; applied to the total row at the end.
        Dim m_fntReporteTotal As New System.Drawing.Font(dgv.Font.Name, dgv.Font.Size - 1, System.Drawing.FontStyle.Bold)

        With dgv
            .Rows.Add()
            With .Rows(dgv.RowCount - 1)

                .Cells("val_salario").Value = f_dblCalcularTotal(dgv, 0, dgv.Columns("val_salario").Index, _
                                                                dgv.RowCount - 2, dgv.Columns("val_salario").Index)

                .Cells("bas_devengado").Value = f_dblCalcularTotal(dgv, 0, dgv.Columns("bas_devengado").Index, _
                                                               dgv.RowCount - 2, dgv.Columns("bas_devengado").Index)

                'Calcula el total de los retroactivos
                dt = f_dtDataTable("SELECT * FROM nom_novedad_retroactivo WHERE ide_periodo ='" & f_strTexto(ItemData(cboPeriodo)) & "'", g_strConexion)

                For m_int = 0 To dt.Rows.Count - 1
                    m_strNov = "retroactivo_" & dt.Rows(m_int).Item("ide_retroactivo")
                    .Cells(m_strNov).Value = f_dblCalcularTotal(dgv, 0, dgv.Columns(m_strNov).Index, _
                                                                dgv.RowCount - 2, dgv.Columns(m_strNov).Index)
                Next

                'Calcula el total de los incentivos
                dt = f_dtDataTable("SELECT * FROM nom_novedad_incentivo WHERE ide_periodo ='" & f_strTexto(ItemData(cboPeriodo)) & "'", g_strConexion)
                For m_int = 0 To dt.Rows.Count - 1
                    m_strNov = "incentivo_" & dt.Rows(m_int).Item("ide_incentivo")
                    .Cells(m_strNov).Value = f_dblCalcularTotal(dgv, 0, dgv.Columns(m_strNov).Index, _
                                                                dgv.RowCount - 2, dgv.Columns(m_strNov).Index)
                Next

                'Calcula el total de los auxilios
                dt = f_dtDataTable("SELECT * FROM nom_novedad_auxilio WHERE ide_periodo ='" & f_strTexto(ItemData(cboPeriodo)) & "'", g_strConexion)
                For m_int = 0 To dt.Rows.Count - 1
                    m_strNov = "auxilio_" & dt.Rows(m_int).Item("ide_auxilio")
                    .Cells(m_strNov).Value = f_dblCalcularTotal(dgv, 0, dgv.Columns(m_strNov).Index, _
                                                                dgv.RowCount - 2, dgv.Columns(m_strNov).Index)
                Next

                'Calcula el total de los bonificaciones
                dt = f_dtDataTable("SELECT * FROM nom_novedad_bonificacion WHERE ide_periodo ='" & f_strTexto(ItemData(cboPeriodo)) & "'", g_strConexion)
                For m_int = 0 To dt.Rows.Count - 1
                    m_strNov = "bonificacion_" & dt.Rows(m_int).Item("ide_bonificacion")
                    .Cells(m_strNov).Value = f_dblCalcularTotal(dgv, 0, dgv.Columns(m_strNov).Index, _
                                                                dgv.RowCount - 2, dgv.Columns(m_strNov).Index)
                Next

                'Calcula el total de los horas extras y recargos
                dt = f_dtDataTable("SELECT * FROM nom_novedad_horasextras WHERE ide_periodo ='" & f_strTexto(ItemData(cboPeriodo)) & "'", g_strConexion)
                For m_int = 0 To dt.Rows.Count - 1
                    m_strNov = "horasextras_" & dt.Rows(m_int).Item("ide_horasextras")
                    .Cells(m_strNov).Value = f_dblCalcularTotal(dgv, 0, dgv.Columns(m_strNov).Index, _
                                                                dgv.RowCount - 2, dgv.Columns(m_strNov).Index)
                Next

                'Calcula el total de los primas
                dt = f_dtDataTable("SELECT * FROM nom_novedad_primas WHERE ide_periodo ='" & f_strTexto(ItemData(cboPeriodo)) & "'", g_strConexion)
                For m_int = 0 To dt.Rows.Count - 1
                    m_strNov = "primas_" & dt.Rows(m_int).Item("ide_novedad_primas")
                    .Cells(m_strNov).Value = f_dblCalcularTotal(dgv, 0, dgv.Columns(m_strNov).Index, _
                                                                dgv.RowCount - 2, dgv.Columns(m_strNov).Index)
                Next

                'Calcula el total de los vacaciones
                dt = f_dtDataTable("SELECT * FROM nom_novedad_vacaciones WHERE ide_periodo ='" & f_strTexto(ItemData(cboPeriodo)) & "'", g_strConexion)
                For m_int = 0 To dt.Rows.Count - 1
                    m_strNov = "vacaciones_" & dt.Rows(m_int).Item("ide_novedad_vacaciones")
                    .Cells(m_strNov).Value = f_dblCalcularTotal(dgv, 0, dgv.Columns(m_strNov).Index, _
                                                                dgv.RowCount - 2, dgv.Columns(m_strNov).Index)
                Next

                'Calcula el total de los deducciones
                dt = f_dtDataTable("SELECT * FROM nom_novedad_deduccion WHERE ide_periodo ='" & f_strTexto(ItemData(cboPeriodo)) & "'", g_strConexion)
                For m_int = 0 To dt.Rows.Count - 1
                    m_strNov = "deduccion_" & dt.Rows(m_int).Item("ide_deduccion")
                    .Cells(m_strNov).Value = f_dblCalcularTotal(dgv, 0, dgv.Columns(m_strNov).Index, _
                                                                dgv.RowCount - 2, dgv.Columns(m_strNov).Index)
                Next

                'Calcula el total de los descuentos
                dt = f_dtDataTable("SELECT * FROM nom_novedad_descuento WHERE ide_periodo ='" & f_strTexto(ItemData(cboPeriodo)) & "'", g_strConexion)
                For m_int = 0 To dt.Rows.Count - 1
                    m_strNov = "descuento_" & dt.Rows(m_int).Item("ide_descuento")
                    .Cells(m_strNov).Value = f_dblCalcularTotal(dgv, 0, dgv.Columns(m_strNov).Index, _
                                                                dgv.RowCount - 2, dgv.Columns(m_strNov).Index)
                Next

                'Calcula el sueldo devengado con novedades
                .Cells("val_devengado").Value = f_dblCalcularTotal(dgv, 0, dgv.Columns("val_devengado").Index, _
                                                                dgv.RowCount - 2, dgv.Columns("val_devengado").Index)

                'Calcula el neto pagado de la nómina
                .Cells("net_pagado").Value = f_dblCalcularTotal(dgv, 0, dgv.Columns("net_pagado").Index, _
                                                                dgv.RowCount - 2, dgv.Columns("net_pagado").Index)

                .Cells(dgv.Columns("nom_ter").Index).Value = "TOTAL"

            End With
            'el formato se aplica después de agregear filas
            With dgv.Rows(dgv.RowCount - 1)
                .DefaultCellStyle.BackColor = Drawing.Color.Beige
                .DefaultCellStyle.Font = m_fntReporteTotal
                .DefaultCellStyle.ForeColor = SystemColors.MenuHighlight
            End With

        End With
    End Sub

    ''' <summary>
    ''' Requires select permission on GENERAR_NOMINA, not the LIQUIDAR_NOMINA permission checked
    ''' elsewhere in this form, and closes the form when it is missing. It then builds the columns
    ''' of frmGenerarNominaImprimir's grid, clears its rows, computes the period length, and fills
    ''' the rows and totals before showing that form modally.
    ''' </summary>
    Private Sub tsmImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmImprimir.Click

        On Error GoTo ERR_imprimir

        With f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.GENERAR_NOMINA, g_strConexion, New Object() {dgvNomina}), ts, tsmRegistro, dgvNomina)

            If Not .PermisoSelect Then
                Me.Close()
                Exit Sub
            End If

            With frmGenerarNominaImprimir
                Crear_Estructura_Grilla(.dgvNomina)
                ' Setting RowCount to 0 removes any rows left from a previous print while keeping
                ' the columns just added.
                frmGenerarNominaImprimir.dgvNomina.RowCount = 0

                Dim dt As DataTable, m_intDiasPeriodo As Integer

                dt = f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE ide_periodo ='" & f_strTexto(ItemData(cboPeriodo, cboPeriodo.SelectedIndex)) & "'", g_strConexion)
                ' DateDiff counts the days between the limits, so +1 makes both ends inclusive. A
                ' period spanning 15 calendar days gives 14 + 1 = 15, which the next line raises
                ' to 30, while a 31-day period keeps 31. The query must return at least one row,
                ' or dt.Rows(0) raises an error that goes to ERR_imprimir.
                m_intDiasPeriodo = DateDiff(DateInterval.Day, dt.Rows(0).Item("per_desde"), dt.Rows(0).Item("per_hasta")) + 1
                If m_intDiasPeriodo < 30 Then m_intDiasPeriodo = 30

                Asignar_Nomina_Grilla(.dgvNomina, m_intDiasPeriodo)
                ' This check reads this form's own list grid, so totals are appended only when
                ' that grid has rows.
                If dgvNomina.RowCount <> 0 Then Totalizar_Nomina(.dgvNomina)

                .ShowDialog()
            End With

        End With
' Reached on normal completion too.
ERR_imprimir:
        f_blnError()
        Exit Sub
    End Sub

    ''' <summary>
    ''' Toggles grp and sets the Buscar button's Checked state, looked up by name in ts, to match
    ''' it. It then lays out the form again and moves focus to the period combo.
    ''' </summary>
    Private Sub tsmBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmBuscar.Click
        grp.Visible = Not grp.Visible
        tsb = ts.Items("tsbBuscar")
        tsb.Checked = grp.Visible
        frm_Resize(Me, New System.EventArgs)
        Me.cboPeriodo.Focus()
    End Sub

    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        mdinomina.Close()
    End Sub
    ''' <summary>
    ''' Once the designer controls exist, fills cboSeccion with the sections from
    ''' nom_nomina_seccion, so a section can be chosen before any period is loaded.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()

        Call LlenarObjeto("nom_nomina_seccion", "nom_seccion", "ide_seccion", "", "nom_seccion", Me.cboSeccion, g_strConexion, -1)
    End Sub

    ''' <summary>
    ''' Clears the periods first so no period of the previous section stays selectable. It then
    ''' loads the selected section's periods whose per_desde falls in the working year
    ''' g_intAñoTrabajo. Each item shows both limits formatted dd - MMM - yyyy, joined by a dash,
    ''' and carries ide_periodo as its value, which the queries read back through ItemData.
    ''' </summary>
    Private Sub cboSeccion_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSeccion.SelectedIndexChanged
        Me.cboPeriodo.Items.Clear()
        If cboSeccion.SelectedIndex <> -1 Then
            Dim dtNomina As DataTable
            Dim m_int As Integer
            'Carga los períodos de liquidación de la sección en el año de trabajo
            dtNomina = f_dtDataTable("SELECT * FROM nom_periodo_liquidacion_pago WHERE ide_seccion ='" & f_strTexto(ItemData(cboSeccion)) & "'" & _
                                    " and YEAR(per_desde)='" & g_intAñoTrabajo & "'", g_strConexion)
            For m_int = 0 To dtNomina.Rows.Count - 1
                Me.cboPeriodo.Items.Add(New ItemData(Format(dtNomina.Rows(m_int).Item("per_desde"), "dd - MMM - yyyy") & _
                                                    " - " & Format(dtNomina.Rows(m_int).Item("per_hasta"), "dd - MMM - yyyy"), dtNomina.Rows(m_int).Item("ide_periodo")))
            Next
        End If

    End Sub

    Private Sub cboPeriodo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPeriodo.SelectedIndexChanged

    End Sub

End Class
