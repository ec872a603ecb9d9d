' Lists the salary retroactive records for the current year in a grid and lets the user add,
' modify or delete them from the menu or from buttons placed on the shared ToolStrip Variables.ts.
' Every action first gets a clsPermiso from f_Permiso and f_ActBarraGeneral, and most then recheck
' select permission and close the form if it is no longer granted. Activated and Deactivate add
' and dispose this form's toolbar buttons. Adding and editing both open
' frmRetroactivoSueldoRegistro, with Variables.g_blnEditando set to False or True before it is
' shown, and reload the grid afterwards. Deletion runs inside a transaction on the shared
' connection.
Imports Proyecto_Base.Variables
Imports Proyecto_Base.sqls
Imports Proyecto_Base.pg

Public Class frmRetroactivoSueldo
    Dim m_blnMostrado As Boolean
    Dim m_strSQL As String
    Dim m_strReporte As String
    Dim WithEvents tsb As ToolStripButton
    Dim tsbSep As ToolStripSeparator


    Private Sub frm_Deactivate(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Deactivate
        Variables.ts.Visible = False
        VisibleMenu(False)
    End Sub

    Private Sub frm_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        Variables.ts.Visible = True
        VisibleMenu()
        ' Activated also fires on the first display, before Shown has run its own permission
        ' check, so the flag limits this check to later reactivations.
        If Not m_blnMostrado Then Exit Sub

        If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.RETROACTIVO_SUELDO, Variables.g_strConexion, dgvRetroactivo), Variables.ts, tsmRegistro, dgvRetroactivo).PermisoSelect = False Then Me.Close()
    End Sub

    Private Sub Llenar_Retroactivo()
        ' Both the success path and the error path reach L0, so f_blnError runs on every call; its
        ' result is ignored here.
        On Error GoTo L0
        With Me.dgvRetroactivo
            ' Only rows whose año_retroactivo equals Variables.g_intAño are loaded, with the year
            ' concatenated into a quoted literal; the data set table name must match the
            ' DataMember set next.
            .DataSource = f_dsDataSet("SELECT * FROM nom_retroactivo_sueldo WHERE año_retroactivo ='" & Variables.g_intAño & "'", "nom_retroactivo", Variables.cn, Nothing)
            .DataMember = "nom_retroactivo"
            .Refresh()
        End With
L0:
        f_blnError("")
    End Sub

    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        On Error Resume Next
        With Variables.ts
            If Visible Then
                ' tsb is reassigned for each new button, so each Click handler is attached with
                ' AddHandler right after creation and stays with that button after tsb moves on.
                tsb = New ToolStripButton
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = My.Resources.Recursos.nuevo24
                AddHandler tsb.Click, AddressOf Me.tsmNuevo_Click
                .Items.Add(tsb)
                ' The matching menu items get the same icons as their toolbar buttons.
                tsmNuevo.Image = My.Resources.Recursos.nuevo24

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep1"
                .Items.Add(tsbSep)


                tsb = New ToolStripButton
                tsb.Name = "tsbModificar"
                tsb.Text = "Modificar"
                tsb.Image = My.Resources.Recursos.modificar24
                AddHandler tsb.Click, AddressOf Me.tsmModificar_Click
                .Items.Add(tsb)
                tsmModificar.Image = My.Resources.Recursos.modificar24

                tsb = New ToolStripButton
                tsb.Name = "tsbEliminar"
                tsb.Text = "Eliminar"
                tsb.Image = My.Resources.Recursos.eliminar24
                AddHandler tsb.Click, AddressOf Me.tsmEliminar_Click
                .Items.Add(tsb)
                tsmEliminar.Image = My.Resources.Recursos.eliminar24

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep4"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbCerrar"
                tsb.Text = "Cerrar"
                tsb.Image = My.Resources.Recursos.cerrar24
                AddHandler tsb.Click, AddressOf Me.tsmCerrar_Click
                .Items.Add(tsb)
            Else
                ' Items are disposed by name. A name not found on the strip raises an error that
                ' Resume Next skips, so the remaining buttons are still removed.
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

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        With Me.dgvRetroactivo
            ' These columns must already exist in the designer because binding only happens later
            ' in Llenar_Retroactivo; turning off AutoGenerateColumns before that binding keeps the
            ' designed column set.
            .Columns("ide_retroactivo").Visible = False
            .Columns("año_retroactivo").Visible = False
            .AutoGenerateColumns = False
        End With

        Llenar_Retroactivo()
    End Sub

    Private Sub frm_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.RETROACTIVO_SUELDO, Variables.g_strConexion, dgvRetroactivo), Variables.ts, tsmRegistro, dgvRetroactivo).PermisoSelect = False Then Me.Close()

        ' The flag is set only after the first permission check, which turns on the rechecks in
        ' frm_Activated.
        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True
    End Sub

    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Variables.ts.Visible = False
        ' Disposing right after closing releases the form and its controls.
        Me.Dispose()
    End Sub

    Private Sub tsmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        Dim lPermiso As clsPermiso
        lPermiso = f_ActBarraGeneral(f_Permiso("Insertar", Variables.RETROACTIVO_SUELDO, Variables.g_strConexion, dgvRetroactivo), Variables.ts, tsmRegistro, dgvRetroactivo)

        If lPermiso.PermisoInsert Then
            ' The shared flag is cleared for a new record and set to True before an edit, so the
            ' registration dialog is opened in the matching mode.
            Variables.g_blnEditando = False
            If frmRetroactivoSueldoRegistro.ShowDialog = Windows.Forms.DialogResult.OK Then
                Call Llenar_Retroactivo()
            End If

            If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.RETROACTIVO_SUELDO, Variables.g_strConexion, dgvRetroactivo), Variables.ts, tsmRegistro, dgvRetroactivo).PermisoSelect = False Then Me.Close()
        End If
    End Sub

    Private Sub tsmModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        On Error GoTo L0
        If Me.dgvRetroactivo.RowCount = 0 Then Exit Sub

        Dim dtDatos As DataTable
        With frmRetroactivoSueldoRegistro
            If f_ActBarraGeneral(f_Permiso("actualizar", Variables.RETROACTIVO_SUELDO, Variables.g_strConexion, dgvRetroactivo), Variables.ts, tsmRegistro, dgvRetroactivo).PermisoUpdate = False Then Exit Sub

            ' The key comes from the current grid row. Appending "" turns a null value into an
            ' empty string, and doubling quotes keeps the literal intact, so a key of A'1 is sent
            ' as 'A''1'.
            dtDatos = f_dtDataTable("SELECT * FROM nom_retroactivo_sueldo WHERE ide_retroactivo ='" & Replace(dgvRetroactivo("ide_retroactivo", dgvRetroactivo.CurrentRow.Index).Value & "", "'", "''") & "'", Variables.g_strConexion)
            If dtDatos.Rows.Count > 0 Then
                .txtNombreRetroactivo.Text = dtDatos.Rows(0).Item("nom_retroactivo")
                ' f_Val feeds Format: "N0" shows amounts with no decimals and group separators,
                ' while the percentage keeps four decimals ("N4"), so 0.5 displays as 0.5000.
                .txtValorRetroactivo.Text = Format(f_Val(dtDatos.Rows(0).Item("val_retroactivo")), "N0")
                .txtPorcentajeRetroactivo.Text = Format(f_Val(dtDatos.Rows(0).Item("por_retroactivo")), "N4")
                .txtSalarioDesde.Text = Format(f_Val(dtDatos.Rows(0).Item("sal_desde")), "N0")
                .txtSalarioHasta.Text = Format(f_Val(dtDatos.Rows(0).Item("sal_hasta")), "N0")

                .txtCodigoPresupuesto.Text = dtDatos.Rows(0).Item("cod_cuenta_presupuesto")
                .txtCuentaPresupuesto.Text = dtDatos.Rows(0).Item("nom_cuenta_presupuesto")
                .txtCodigoDebitoCausacion.Text = dtDatos.Rows(0).Item("cod_cuenta_debito_causacion")
                .txtCuentaDebitoCausacion.Text = dtDatos.Rows(0).Item("nom_cuenta_debito_causacion")
                .txtCodigoCreditoCausacion.Text = dtDatos.Rows(0).Item("cod_cuenta_credito_causacion")
                .txtCuentaCreditoCausacion.Text = dtDatos.Rows(0).Item("nom_cuenta_credito_causacion")

                ' Selects the cboDepende entry that matches the stored cod_depende.
                f_intEncontrarObjetoLista(.cboDepende, dtDatos.Rows(0).Item("cod_depende"), 0)
            End If

            Variables.g_blnEditando = True
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Call Llenar_Retroactivo()
            End If
        End With

        ' This reload runs whatever the dialog returned, so the grid is refreshed even after a
        ' Cancel.
        Llenar_Retroactivo()

        If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.RETROACTIVO_SUELDO, Variables.g_strConexion, dgvRetroactivo), Variables.ts, tsmRegistro, dgvRetroactivo).PermisoSelect = False Then Me.Close()
' Like in Llenar_Retroactivo, normal completion also falls through to L0.
L0:
        f_blnError("")
    End Sub

    Private Sub tsmEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        On Error GoTo L0
        If Me.dgvRetroactivo.RowCount = 0 Then Exit Sub

        ' OrElse means the confirmation box only appears when delete permission is granted;
        ' vbDefaultButton2 makes No the default answer.
        If f_ActBarraGeneral(f_Permiso("delete", Variables.RETROACTIVO_SUELDO, Variables.g_strConexion, dgvRetroactivo), Variables.ts, tsmRegistro, dgvRetroactivo).PermisoDelete = False OrElse _
            MsgBox("Desea eliminar el registro seleccionado.", MsgBoxStyle.Question + vbYesNo + vbDefaultButton2, Variables.g_strApp) = vbNo Then Exit Sub

        ' The transaction is kept in the global g_Tran so the error handler at L0 can roll it
        ' back.
        g_Tran = cn.BeginTransaction

        f_intSQL("DELETE FROM nom_retroactivo_sueldo WHERE ide_retroactivo ='" & Replace(dgvRetroactivo("ide_retroactivo", dgvRetroactivo.CurrentRow.Index).Value & "", "'", "''") & "'", cn, g_Tran)
        g_Tran.Commit()
        ' The grid row is removed only after the commit, so the display changes only once the
        ' delete is durable; no reload is needed.
        Me.dgvRetroactivo.Rows.RemoveAt(Me.dgvRetroactivo.CurrentRow.Index)

        If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.RETROACTIVO_SUELDO, Variables.g_strConexion, dgvRetroactivo), Variables.ts, tsmRegistro, dgvRetroactivo).PermisoSelect = False Then
            Me.Close()
            Exit Sub
        End If
L0:
        ' DeshacerTransaccion runs only when f_blnError returns True, which leaves a committed
        ' delete untouched.
        If f_blnError("") Then DeshacerTransaccion(g_Tran)
    End Sub

    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        ' Closes mdinomina rather than just this form.
        mdinomina.Close()
    End Sub

    ''' <summary>
    ''' Attached through AddHandler to the toolbar's Cerrar button.
    ''' </summary>
    Private Sub tsmCerrar_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub tsmImprimir_Click(sender As Object, e As EventArgs)
        Dim lPermiso As clsPermiso
        lPermiso = f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.RETROACTIVO_SUELDO, Variables.g_strConexion, dgvRetroactivo), Variables.ts, tsmRegistro, dgvRetroactivo)

        ' Without select permission the form closes instead of printing.
        If Not lPermiso.PermisoSelect Then
            Me.Close()
        Else
            On Error GoTo L0
            With frmReporteNet
                ' The report file is loaded from the Reportes folder under the application
                ' directory and filtered by m_strReporte before it is shown modally.
                .g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\auxilio.rpt")
                .g_Reporte.RecordSelectionFormula = m_strReporte
                Dim x As Object = .g_Reporte.DataDefinition
                .Text = "Auxulios"
                .ShowDialog()
            End With
L0:
            f_blnError("")
        End If
    End Sub
End Class
