''' <summary>
''' Shows the employer health contribution rows for the working year and the chosen section in a
''' grid, and lets the user add, edit or delete them through the frmAportePatronalSaludRegistro
''' dialog. The grid is reloaded by Llenar_Aporte_Patronal whenever the section changes or the
''' dialog returns OK. Toolbar buttons are added to the strip ts each time the form is activated and
''' disposed when it is deactivated. After most actions the f_ActBarraGeneral/f_Permiso check is
''' repeated, and the form closes itself once the select permission is missing.
''' </summary>
Public Class frmAportePatronalSalud

    ''' <summary>
    ''' Set True only at the end of Shown; Activated fires before Shown on first display, so the
    ''' permission recheck in Activated is skipped until the form has been shown once.
    ''' </summary>
    Dim m_blnMostrado As Boolean
    Dim m_strSQL As String
    Dim m_strReporte As String
    ''' <summary>
    ''' Reused for every button VisibleMenu creates, so after it runs it holds only the last button
    ''' (Cerrar); clicks are wired with AddHandler, not through WithEvents.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    Private tsbSep As ToolStripSeparator

    'EVENTOS DEL FORMULARIO
    Private Sub frm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ts.Visible = False
        ' Removes the toolbar buttons added on activation, so each active form keeps only its own
        ' buttons on the strip.
        VisibleMenu(False)
    End Sub

    Private Sub frm_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated

        ts.Visible = True

        VisibleMenu()

        If m_blnMostrado Then

            ' Rechecks the select permission whenever the user comes back to an already shown
            ' form.
            If Not f_ActBarraGeneral(f_Permiso("Seleccionar", g_frmRegistro.Aportes_Patronelas, g_strConexion, dgvAportePatronal), ts, tsmRegistro, dgvAportePatronal).PermisoSelect Then
                Me.Close()
            End If

        End If

    End Sub

    Private Sub Llenar_Aporte_Patronal()

        ' Errors jump to Err_Sec, and the normal path also falls through that label, so f_blnError
        ' is called on both paths.
        On Error GoTo Err_Sec

        ' Defaults to the first section when none is selected; if the combo is empty this
        ' assignment raises an error and control goes straight to Err_Sec.
        If cboSeccion.SelectedIndex = -1 Then cboSeccion.SelectedIndex = 0

        dgvAportePatronal.DataSource = Nothing

        With dgvAportePatronal
            ' Filters by the working year and the selected section key; single quotes are doubled
            ' so a key such as O'X becomes O''X and stays inside the SQL literal.
            .DataSource = f_dsDataSet("SELECT * FROM nom_aporte_patronal_salud WHERE año_patronal_salud ='" &
                          g_intAño & "' AND ide_seccion ='" & Replace(Convert.ToString(ItemData(cboSeccion)), "'", "''") & "'", "nom_aporte_patronal", cn)
            ' Must match the table name passed to f_dsDataSet, or the grid binds to nothing.
            .DataMember = "nom_aporte_patronal"
            .Refresh()
        End With
        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", g_frmRegistro.Aportes_Patronelas, g_strConexion, dgvAportePatronal), ts, tsmRegistro, dgvAportePatronal).PermisoSelect Then
            Me.Close()
        End If
Err_Sec:
        f_blnError()

    End Sub

    Private Sub VisibleMenu(Optional Visible As Boolean = True)

        ' Errors are ignored line by line, so a missing button on removal does not stop the rest
        ' of the removal.
        On Error Resume Next
        With ts
            If Visible Then

                ' New button instances are created on every activation; the earlier ones were
                ' disposed on deactivation, so buttons do not pile up.
                tsb = New ToolStripButton
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = My.Resources.Recursos.nuevo24
                ' Toolbar buttons call the same handlers as the menu items, so both paths share
                ' the same permission checks.
                AddHandler tsb.Click, AddressOf tsmNuevo_Click
                .Items.Add(tsb)
                tsmNuevo.Image = My.Resources.Recursos.nuevo24

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep1"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbModificar"
                tsb.Text = "Modificar"
                tsb.Image = My.Resources.Recursos.modificar24
                AddHandler tsb.Click, AddressOf tsmModificar_Click
                .Items.Add(tsb)
                tsmModificar.Image = My.Resources.Recursos.modificar24

                tsb = New ToolStripButton
                tsb.Name = "tsbEliminar"
                tsb.Text = "Eliminar"
                tsb.Image = My.Resources.Recursos.eliminar24
                AddHandler tsb.Click, AddressOf tsmEliminar_Click
                .Items.Add(tsb)
                tsmEliminar.Image = My.Resources.Recursos.eliminar24

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep4"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbCerrar"
                tsb.Text = "Cerrar"
                tsb.Image = My.Resources.Recursos.cerrar24
                AddHandler tsb.Click, AddressOf tsmCerrar_Click
                .Items.Add(tsb)

            Else
                ' Items are found by name; a name not added by this form returns Nothing, and the
                ' Dispose call on it fails and is skipped by Resume Next.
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
            ' Set in both branches, so the exit menu item always keeps its icon.
            tsmSalir.Image = My.Resources.Recursos.salir24
        End With


    End Sub

    Private Sub frm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim oColumnas As DataGridView = dgvAportePatronal
        ' Columns are looked up by name, so they must exist on the grid before any data is bound;
        ' the key and year stay hidden because the year is fixed by the filter.
        oColumnas.Columns("ide_patronal_salud").Visible = False
        oColumnas.Columns("año_patronal_salud").Visible = False

        ' Only the columns already defined on the grid are shown when the data set is bound.
        oColumnas.AutoGenerateColumns = False

    End Sub

    Private Sub frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", g_frmRegistro.Aportes_Patronelas, g_strConexion, dgvAportePatronal), ts, tsmRegistro, dgvAportePatronal).PermisoSelect Then
            Me.Close()
        End If

        Me.WindowState = FormWindowState.Maximized

        ' Enables the permission recheck in frm_Activated from now on.
        m_blnMostrado = True

    End Sub

    Private Sub frm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed

        ts.Visible = False
        ' Releases the form after closing so it is not reused.
        Dispose()

    End Sub


    'PRIVADOS
    'MENU
    Private Sub tsmNuevo_Click(sender As Object, e As EventArgs) Handles tsmNuevo.Click

        If Not f_ActBarraGeneral(f_Permiso("Insertar", g_frmRegistro.Aportes_Patronelas, g_strConexion, dgvAportePatronal), ts, tsmRegistro, dgvAportePatronal).PermisoInsert Then
            Exit Sub
        End If

        ' Cleared here and set True in tsmModificar_Click, so the flag tells the dialog whether it
        ' is creating or editing a row.
        g_blnEditando = False

        If frmAportePatronalSaludRegistro.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            Call Llenar_Aporte_Patronal()
        End If

        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", g_frmRegistro.Aportes_Patronelas, g_strConexion, dgvAportePatronal), ts, tsmRegistro, dgvAportePatronal).PermisoSelect Then
            Me.Close()
        End If
    End Sub

    Private Sub tsmModificar_Click(sender As Object, e As EventArgs) Handles tsmModificar.Click

        ' Any failure, including no current row in the grid, jumps to Error_Renamed, which the
        ' normal path also reaches.
        On Error GoTo Error_Renamed

        Dim intRows As Integer
        Dim odtdatos As DataTable

        With frmAportePatronalSaludRegistro

            If Not f_ActBarraGeneral(f_Permiso("actualizar", g_frmRegistro.Aportes_Patronelas, g_strConexion, dgvAportePatronal), ts, tsmRegistro, dgvAportePatronal).PermisoUpdate Then
                Exit Sub
            End If

            ' Reads the key of the current grid row and loads its full record from the view, which
            ' also carries section, entity and account names.
            odtdatos = f_dtDataTable("SELECT * FROM view_nom_aporte_patronal_salud WHERE ide_patronal_salud ='" &
                                      Replace(Convert.ToString(dgvAportePatronal.Item("ide_patronal_salud", dgvAportePatronal.CurrentRow.Index).Value), "'", "''") & "'", g_strConexion)

            If odtdatos.Rows.Count > 0 Then

                ' Selects the section in the dialog by its name, not by its key.
                f_intEncontrarObjetoLista(.cboSeccion, odtdatos.Rows(0).Item("nom_seccion"))
                .cboEntidad.Text = odtdatos.Rows(0).Item("nom_tercero")
                ' N4 keeps four decimals, e.g. 8.5 shows as 8.5000; N0 below rounds the value,
                ' e.g. 1234567.6 shows as 1,234,568, with separators set by the current culture.
                .txtPorcentajeAporte.Text = Format(odtdatos.Rows(0).Item("por_patronal_salud"), "N4")
                .txtValorAporte.Text = Format(odtdatos.Rows(0).Item("val_patronal_salud"), "N0")
                .txtCodigoPresupuesto.Text = odtdatos.Rows(0).Item("cod_cuenta_presupuesto")
                .txtCuentaPresupuesto.Text = odtdatos.Rows(0).Item("nom_cuenta_presupuesto")
                .txtCodigoDebitoCausacion.Text = odtdatos.Rows(0).Item("cod_cuenta_debito_causacion")
                .txtCuentaDebitoCausacion.Text = odtdatos.Rows(0).Item("nom_cuenta_debito_causacion")
                .txtCodigoCreditoCausacion.Text = odtdatos.Rows(0).Item("cod_cuenta_credito_causacion")
                .txtCuentaCreditoCausacion.Text = odtdatos.Rows(0).Item("nom_cuenta_credito_causacion")
                .txtCodigoBancoPago.Text = odtdatos.Rows(0).Item("cod_cuenta_banco_pago")
                .txtCuentaBancoPago.Text = odtdatos.Rows(0).Item("nom_cuenta_banco_pago")
                .txtCodigoDebitoCausacionniif.Text = odtdatos.Rows(0).Item("cod_cuenta_debito_causacion_niif")
                .txtCuentaDebitoCausacionniif.Text = odtdatos.Rows(0).Item("nom_cuenta_debito_causacion_niif")
                .txtCodigoCreditoCausacionniif.Text = odtdatos.Rows(0).Item("cod_cuenta_credito_causacion_niif")
                .txtCuentaCreditoCausacionniif.Text = odtdatos.Rows(0).Item("nom_cuenta_credito_causacion_niif")
                .txtCodigoBancoPagoniif.Text = odtdatos.Rows(0).Item("cod_cuenta_banco_pago_niif")
                .txtCuentaBancoPagoniif.Text = odtdatos.Rows(0).Item("nom_cuenta_banco_pago_niif")

                ' Walks the dialog's cboDepende items and selects the first whose item data equals
                ' cod_depende; if none matches, the selection is left as it was.
                For intRows = 0 To .cboDepende.Items.Count - 1
                    If odtdatos.Rows(0).Item("cod_depende") = ItemData(.cboDepende, intRows) Then
                        .cboDepende.SelectedIndex = intRows
                        Exit For
                    End If
                Next

                ' Entity and dependency are locked while editing, so only the other fields of an
                ' existing row can change.
                .cboEntidad.Enabled = False
                .cboDepende.Enabled = False

            End If

            g_blnEditando = True

            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Call Llenar_Aporte_Patronal()
            End If

        End With

        ' Reloads the grid even when the dialog was cancelled, so after OK it is loaded twice.
        Call Llenar_Aporte_Patronal()

        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", g_frmRegistro.Aportes_Patronelas, g_strConexion, dgvAportePatronal), ts, tsmRegistro, dgvAportePatronal).PermisoSelect Then
            Me.Close()
        End If

Error_Renamed:
        f_blnError()

    End Sub

    Private Sub tsmEliminar_Click(sender As Object, e As EventArgs) Handles tsmEliminar.Click

        On Error GoTo Err_Sec

        ' Nothing to delete on an empty grid.
        If dgvAportePatronal.RowCount = 0 Then Exit Sub

        If Not f_ActBarraGeneral(f_Permiso("delete", g_frmRegistro.Aportes_Patronelas, g_strConexion, dgvAportePatronal), ts, tsmRegistro, dgvAportePatronal).PermisoDelete Then Exit Sub


        ' The No button is the default, so pressing Enter does not delete.
        If MsgBox("Desea eliminar el registro seleccionado.", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, g_strApp) = MsgBoxResult.No Then Exit Sub

        ' The delete runs inside a transaction on cn and is committed before the grid row is
        ' removed, so the grid changes only after the database does.
        g_Tran = cn.BeginTransaction

        f_intSQL("DELETE FROM nom_aporte_patronal_salud WHERE ide_patronal_salud ='" &
                  Replace(Convert.ToString(dgvAportePatronal.Item("ide_patronal_salud", dgvAportePatronal.CurrentRow.Index).Value), "'", "''") & "'", cn, g_Tran)

        g_Tran.Commit()

        ' Removes the row locally instead of reloading the whole grid.
        dgvAportePatronal.Rows.RemoveAt(dgvAportePatronal.CurrentRow.Index)

        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", g_frmRegistro.Aportes_Patronelas, g_strConexion, dgvAportePatronal), ts, tsmRegistro, dgvAportePatronal).PermisoSelect Then
            Me.Close()
            Exit Sub
        End If

Err_Sec:
        ' Rolls back only when f_blnError reports an error; the normal path also reaches this
        ' line.
        If f_blnError() Then DeshacerTransaccion(g_Tran)

    End Sub

    Private Sub tsmSalir_Click(sender As Object, e As EventArgs) Handles tsmSalir.Click
        ' Closes mdinomina, not just this form.
        mdinomina.Close()
    End Sub

    ''' <summary>
    ''' Has no Handles clause; it runs only through the Cerrar toolbar button wired in VisibleMenu.
    ''' </summary>
    Private Sub tsmCerrar_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Private Sub tsmImprimir_Click(sender As Object, e As EventArgs)

        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", g_frmRegistro.Aportes_Patronelas, g_strConexion, dgvAportePatronal), ts, tsmRegistro, dgvAportePatronal).PermisoSelect Then
            Me.Close()
            Exit Sub
        End If
        On Error GoTo Err_Sarchivo
        With frmReporteNet
            ' The report file is loaded from the Reportes folder under the executable's directory,
            ' with m_strReporte as its record filter.
            .g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\APORTE_PATRONAL.rpt")
            .g_Reporte.RecordSelectionFormula = m_strReporte
            .Text = "Auxulios"
            .ShowDialog()
        End With
Err_Sarchivo:

        f_blnError()

    End Sub

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Fills the section combo with ide_seccion as each item's data, which
        ' Llenar_Aporte_Patronal later reads through ItemData.
        LlenarObjeto("nom_nomina_seccion", "nom_seccion", "ide_seccion", "", "nom_seccion", cboSeccion, g_strConexion, -1)

    End Sub

    Private Sub cboSeccion_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSeccion.SelectedIndexChanged

        ' Every change of section reloads the grid for that section and the working year.
        Call Llenar_Aporte_Patronal()

    End Sub

End Class
