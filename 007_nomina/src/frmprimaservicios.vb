''' <summary>
''' A Windows Forms list screen that shows the nom_aporte_primaservicios records for the current
''' year g_intAño and the section chosen in cboSeccion, and lets the user add, edit or delete them
''' through the frmprimaserviciosregistro dialog. Before each action it asks SqlS.f_ActBarraGeneral,
''' fed by SqlS.f_Permiso, for the matching permission, and the form closes itself whenever select
''' permission is gone. Activated adds the form's buttons to the ts tool strip and Deactivate
''' disposes them again, so the two events must stay paired. The constructor fills the section list,
''' and each section change reloads the grid.
''' </summary>
Public Class frmprimaservicios

    ''' <summary>
    ''' Set only at the end of Shown. Activated fires before Shown on the first display, so the flag
    ''' makes that first activation skip the permission check that Shown performs itself.
    ''' </summary>
    Dim m_blnMostrado As Boolean    'si el formulario ya fue mostrado
    Dim m_strSQL As String          'sql para cargar
    Dim m_strReporte As String      'string del reporte actual

    ''' <summary>
    ''' Each new button overwrites this field, so after VisibleMenu(True) it holds only the Cerrar
    ''' button; clicks are wired per button with AddHandler rather than Handles.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    Dim tsbSep As ToolStripSeparator

    ''' <summary>
    ''' Removes this form's buttons when focus leaves, so the next activation can add them again
    ''' without duplicates.
    ''' </summary>
    Private Sub frm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        'Oculta los iconos del formulario
        ts.Visible = False
        VisibleMenu(False)
    End Sub
    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        ts.Visible = True
        VisibleMenu(True)

        ' Rechecks select permission on every later activation, because it may have been revoked
        ' while another window had focus.
        If m_blnMostrado Then
            If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.APORTE_CESANTIAS, g_strConexion, dgvAporteCesantias), ts, tsmRegistro, dgvAporteCesantias).PermisoSelect Then
                'Se cierra si le han quitado el permiso mientra la opcion estaba abierta
                Me.Close()
            End If
        End If

    End Sub


    ''' <summary>
    ''' Rebinds the grid to the rows of the current year and the selected section, then rechecks
    ''' select permission. Any error jumps to Err_Renamed.
    ''' </summary>
    Private Sub Llenar_Aporte_Cesantias()

        On Error GoTo Err_Renamed

        ' With no section chosen, the first one is selected. Setting SelectedIndex raises
        ' SelectedIndexChanged, which calls this method again, so the nested call loads the grid
        ' and the outer call then loads it once more. With an empty list this assignment raises an
        ' error, which goes to the handler.
        If cboSeccion.SelectedIndex = -1 Then
            cboSeccion.SelectedIndex = 0
        End If

        With dgvAporteCesantias
            ' Clearing DataSource first makes the grid rebind even when the new data set has the
            ' same table name.
            .DataSource = Nothing
            .DataSource = SqlS.f_dsDataSet("SELECT * FROM nom_aporte_primaservicios WHERE año_aporte_primaservicios ='" & g_intAño & "' AND ide_seccion ='" & ItemData(cboSeccion) & "'", "nom_aporte_primaservicios", cn, Nothing)
            .DataMember = "nom_aporte_primaservicios"
            .Refresh()
        End With

        'Verifica en que modo trabajará
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.APORTE_CESANTIAS, g_strConexion, dgvAporteCesantias), ts, tsmRegistro, dgvAporteCesantias).PermisoSelect Then
            'Se cierra si le han quitado el permiso mientra la opcion estaba abierta
            Me.Close()
        End If

Err_Renamed:

        f_blnError("")

    End Sub

    ''' <summary>
    ''' True builds the buttons in this order: Nuevo, separator, Modificar, Eliminar, separator,
    ''' Cerrar. False disposes items by name, so the Name strings here must match the ones looked up
    ''' below.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)


        ' A Dispose lookup that finds no item raises an error, which Resume Next skips, so the
        ' removal carries on through the whole list.
        On Error Resume Next

        With ts
            If Visible Then
                tsb = New ToolStripButton
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = My.Resources.Recursos.nuevo24
                AddHandler tsb.Click, AddressOf tsmNuevo_Click
                .Items.Add(tsb)
                ' The matching menu items get the same icons as the toolbar buttons.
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
                ' Disposing a ToolStripItem also removes it from the strip's Items collection.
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

            Me.tsmSalir.Image = My.Resources.Recursos.salir24

        End With

    End Sub

    ''' <summary>
    ''' The named columns must exist in the designer grid. With AutoGenerateColumns off, later
    ''' rebinding adds no extra columns for the other fields of the query.
    ''' </summary>
    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'Oculta las columnas del grid 
        With dgvAporteCesantias
            .Columns("ide_aporte_primaservicios").Visible = False
            .Columns("año_aporte_primaservicios").Visible = False
            .AutoGenerateColumns = False
        End With
    End Sub

    Private Sub frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        'Verifica en que modo trabajará
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.APORTE_CESANTIAS, g_strConexion, dgvAporteCesantias), ts, tsmRegistro, dgvAporteCesantias).PermisoSelect Then
            'Se cierra si le han quitado el permiso mientra la opcion estaba abierta
            Me.Close()
        End If

        ' The flag is set only after the first permission check, which turns on the check in
        ' Activated from then on.
        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True

    End Sub

    Private Sub frm_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        'Oculta los iconos del formulario
        ts.Visible = False
        ' Disposes the form after it closes, so later use of this form needs a new instance.
        Me.Dispose()
    End Sub

    Private Sub tsmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        'Cargar opcion

        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Insertar", Variables.APORTE_CESANTIAS, g_strConexion, dgvAporteCesantias), ts, tsmRegistro, dgvAporteCesantias).PermisoInsert Then

            ' False tells the registration dialog that it is creating a record rather than editing
            ' one.
            g_blnEditando = False
            ' The grid is reloaded only when the dialog returns OK.
            If frmprimaserviciosregistro.ShowDialog = Windows.Forms.DialogResult.OK Then
                Llenar_Aporte_Cesantias()
            End If

            'Verifica en que modo trabajará
            If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.APORTE_CESANTIAS, g_strConexion, dgvAporteCesantias), ts, tsmRegistro, dgvAporteCesantias).PermisoSelect Then
                Me.Close()
            End If

        End If


    End Sub

    ''' <summary>
    ''' Needs update permission. It reads the id of the selected row, fetches that full record and
    ''' fills the dialog with it. With no current row, CurrentRow is Nothing and the error goes to
    ''' Err_Renamed.
    ''' </summary>
    Private Sub tsmModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmModificar.Click

        On Error GoTo Err_Renamed


        With frmprimaserviciosregistro

            If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("actualizar", Variables.APORTE_CESANTIAS, g_strConexion, dgvAporteCesantias), ts, tsmRegistro, dgvAporteCesantias).PermisoUpdate Then

                Dim Dt As DataTable = SqlS.f_dtDataTable("SELECT * FROM nom_aporte_primaservicios WHERE ide_aporte_primaservicios ='" & dgvAporteCesantias.Item("ide_aporte_primaservicios", dgvAporteCesantias.CurrentRow.Index).Value & "'", g_strConexion)

                If Dt.Rows.Count > 0 Then
                    ' The section is stored by id, so its name is looked up in nom_nomina_seccion
                    ' and then matched in the dialog's combo.
                    f_intEncontrarObjetoLista(.cboSeccion, SqlS.f_strCampo("nom_nomina_seccion", "nom_seccion", "ide_seccion ='" & Dt.Rows(0)("ide_seccion") & "'", g_strConexion))

                    .txtFondoCesantias.Text = Dt.Rows(0)("nom_aporte_primaservicios")
                    ' N0 rounds to a whole number with group separators, so 1234567.5 becomes
                    ' "1,234,568" under an en-US culture. N4 on the next line turns 0.085 into
                    ' "0.0850".
                    .txtValorFondoCesantias.Text = Format(f_Val(Dt.Rows(0)("val_aporte_primaservicios")), "N0")
                    .txtPorcentajeFondoCesantias.Text = Format(f_Val(Dt.Rows(0)("por_aporte_primaservicios")), "N4")
                    .cboClaseFondoCesantias.Text = Dt.Rows(0)("cla_aporte_primaservicios")

                    .txtCodigoPresupuesto.Text = Dt.Rows(0)("cod_cuenta_presupuesto")
                    .txtCuentaPresupuesto.Text = Dt.Rows(0)("nom_cuenta_presupuesto")

                    .txtCodigoDebitoCausacion.Text = Dt.Rows(0)("cod_cuenta_debito_causacion")
                    .txtCuentaDebitoCausacion.Text = Dt.Rows(0)("nom_cuenta_debito_causacion")

                    .txtCodigoCreditoCausacion.Text = Dt.Rows(0)("cod_cuenta_credito_causacion")
                    .txtCuentaCreditoCausacion.Text = Dt.Rows(0)("nom_cuenta_credito_causacion")
                    .txtCodigoBancoPago.Text = Dt.Rows(0)("cod_cuenta_banco_pago")
                    .txtCuentaBancoPago.Text = Dt.Rows(0)("nom_cuenta_banco_pago")
                    .txtCodigo.Text = Dt.Rows(0)("cod_tercero")
                    .txtIdentificacion.Text = Dt.Rows(0)("nit_tercero")
                    .txtNombre.Text = Dt.Rows(0)("nom_tercero")

                    f_intEncontrarObjetoLista(.cboDepende, Dt.Rows(0)("cod_depende"), 0)
                    ' While editing, the section cannot be changed, so the record stays under the
                    ' section it was loaded from.
                    .cboSeccion.Enabled = False
                End If

                ' True switches the shared dialog into update mode for the record loaded above.
                g_blnEditando = True
                If .ShowDialog = Windows.Forms.DialogResult.OK Then

                    Llenar_Aporte_Cesantias()

                End If

            Else
                ' Without update permission the method returns before the reload and the
                ' permission recheck below.
                Exit Sub
            End If

        End With

        ' Reloads again after the dialog closes, whatever it returned.
        Llenar_Aporte_Cesantias()

        'Verifica en que modo trabajará
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.APORTE_CESANTIAS, g_strConexion, dgvAporteCesantias), ts, tsmRegistro, dgvAporteCesantias).PermisoSelect Then
            'Se cierra si le han quitado el permiso mientra la opcion estaba abierta
            Me.Close()
        End If

Err_Renamed:

        f_blnError("")

    End Sub

    Private Sub tsmEliminar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click

        On Error GoTo Err_Renamed

        ' An empty grid has no current row to delete, so the method stops here.
        If dgvAporteCesantias.RowCount = 0 Then Exit Sub

        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("delete", Variables.APORTE_CESANTIAS, g_strConexion, dgvAporteCesantias), ts, tsmRegistro, dgvAporteCesantias).PermisoDelete Then
            'elimina el registro
            If MsgBox("Desea eliminar el registro seleccionado.", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, g_strApp) = MsgBoxResult.No Then Exit Sub

            ' The DELETE runs inside a transaction on cn held in g_Tran, so the error handler can
            ' roll it back.
            g_Tran = cn.BeginTransaction

            SqlS.f_intSQL("DELETE FROM nom_aporte_primaservicios WHERE ide_aporte_primaservicios ='" & dgvAporteCesantias.Item("ide_aporte_primaservicios", dgvAporteCesantias.CurrentRow.Index).Value & "'", cn, g_Tran)

            g_Tran.Commit()

            'Remueve la fila seleccionada del grid
            dgvAporteCesantias.Rows.RemoveAt(dgvAporteCesantias.CurrentRow.Index)

            'Verifica en que modo trabajará
            If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.APORTE_CESANTIAS, g_strConexion, dgvAporteCesantias), ts, tsmRegistro, dgvAporteCesantias).PermisoSelect Then
                'Se cierra si le han quitado el permiso mientra la opcion estaba abierta
                Me.Close()
                Exit Sub
            End If

        Else
            Exit Sub
        End If

Err_Renamed:

        ' The transaction is passed to SqlS.DeshacerTransaccion only when f_blnError returns True.
        If f_blnError("") Then
            SqlS.DeshacerTransaccion(g_Tran)
        End If

    End Sub

    ''' <summary>
    ''' Closes mdinomina rather than just this form, unlike Cerrar.
    ''' </summary>
    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        'Cerrar la seccion
        mdinomina.Close()
    End Sub

    ''' <summary>
    ''' Wired to the Cerrar toolbar button by AddHandler in VisibleMenu.
    ''' </summary>
    Private Sub tsmCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub tsmImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.APORTE_CESANTIAS, g_strConexion, dgvAporteCesantias), ts, tsmRegistro, dgvAporteCesantias).PermisoSelect Then
            'Se cierra si le han quitado el permiso mientra la opcion estaba abierta
            Me.Close()
            Exit Sub
        End If

        On Error GoTo Err_Renamed

        With frmReporteNet

            ' Loads the report file from the Reportes folder under the application directory,
            ' filters it with m_strReporte as its selection formula, and shows it modally.
            .g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\APORTE_CESANTIAS.rpt")
            .g_Reporte.RecordSelectionFormula = m_strReporte

            Dim objReportNet = .g_Reporte.DataDefinition

            .Text = "Aporte Cesantías"

            .ShowDialog()

        End With

Err_Renamed:

        f_blnError("")

    End Sub

    Public Sub New()
        'Este llamado es necesario para el Diseñador de Windows Forms.
        InitializeComponent()

        ' Fills the section combo right after the designer controls exist, before Load runs.
        SqlS.LlenarObjeto("nom_nomina_seccion", "nom_seccion", "ide_seccion", "", "nom_seccion", cboSeccion, g_strConexion, -1)

    End Sub


    ''' <summary>
    ''' Each change of section reloads the grid for the new section.
    ''' </summary>
    Private Sub cboSeccion_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSeccion.SelectedIndexChanged
        Llenar_Aporte_Cesantias()
    End Sub
End Class
