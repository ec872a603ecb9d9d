''' <summary>
''' Lists the salary records of third parties for one payroll section and the current year, filtered
''' by name or by identification, and lets the user add, edit, delete or print them.
''' Buscar_Salario_Personal builds the query into m_strSQL and binds it to the grid, and printing
''' reuses that same m_strSQL, so the report follows the last search. While the form is active it
''' adds its own buttons to a shared tool strip and removes them again on deactivation; those
''' buttons call the same handlers as the menu items. After most actions the select permission is
''' checked again, and the form closes when that permission is denied.
''' </summary>
Public Class frmSalarioTercero
    Dim m_blnMostrado As Boolean
    Dim m_strSQL, m_strReporte As String
    Private WithEvents tsb As ToolStripButton
    Private tsbSep As ToolStripSeparator

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        ' The section combo is filled right after InitializeComponent, because it needs the
        ' designer controls to exist; Buscar_Salario_Personal later filters by the item data of
        ' the chosen section.
        LlenarObjeto("nom_nomina_seccion", "nom_seccion", "ide_seccion", "", "nom_seccion", cboSeccion, g_strConexion, -1)

    End Sub
    ''' <summary>
    ''' Every search filters by the selected section. Only the checked radio button adds the name or
    ''' identification LIKE filter, the year filter and the ordering. If neither button is checked,
    ''' only the section filter applies. Single quotes are doubled, so a name typed as O'Neil
    ''' becomes O''Neil inside the literal, and typing "ana" gives nom_ter LIKE '%ana%'.
    ''' </summary>
    Public Sub Buscar_Salario_Personal()
        m_strSQL = "SELECT *  FROM view_nom_tercero_salario WHERE ide_seccion ='" & pg.ItemData(cboSeccion) & "' "
        If rbtPersonal.Checked Then
            ' A name search accepts est_tercero 1 or 2, while an identification search accepts
            ' only 1. Both searches exclude cod_ter '00000', require car_actual 'S' and match
            ' año_salario to g_intAño.
            m_strSQL = m_strSQL + "AND nom_ter LIKE '%" + Replace(txtNombre.Text, "'", "''") + _
                      "%'  AND cod_ter <>'00000' AND car_actual ='S' AND (est_tercero ='1' OR est_tercero ='2') " + _
                                " AND año_salario ='" & g_intAño & "' ORDER BY nom_ter"
        ElseIf rbtIdentificacion.Checked Then
            m_strSQL = m_strSQL + "AND nit_ter LIKE '%" + Replace(txtIdentificacion.Text, "'", "''") + _
                    "%'  AND cod_ter <>'00000' AND car_actual ='S' AND est_tercero ='1'" + _
                                " AND año_salario ='" & g_intAño & "' ORDER BY nom_ter"
        End If
        With dgvSalarioPersonal
            ' The DataMember "c" must match the table name passed to f_dsDataSet, or the grid
            ' binds to nothing.
            .DataSource = f_dsDataSet(m_strSQL, "c", cn, Nothing)
            .DataMember = "c"
        End With
        If f_blnError("") Then Exit Sub

    End Sub
    Friend Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        On Error GoTo L0
        ' When no section is chosen, the first one is selected, so the query always gets a section
        ' value from a real item.
        If cboSeccion.SelectedIndex = -1 Then cboSeccion.SelectedIndex = 0
        Buscar_Salario_Personal()
        ' After each search the select permission is read again. If it is denied, the form closes.
        With f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.SALARIO_PERSONAL, g_strConexion, dgvSalarioPersonal), ts, tsmRegistro, dgvSalarioPersonal)
            If Not .PermisoSelect Then Me.Close()
        End With
' The normal path also falls into L0, so f_blnError runs after every click and not only after a
' jump.
L0:
        If f_blnError("") Then Exit Sub
    End Sub
    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The tool strip is shared, so it is hidden before this form is disposed.
        ts.Visible = False
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' The filter panel grp is centred at the top and hidden first. The Buscar button's Checked
    ''' state then decides the layout. For example, with a client area of 800x600 and grp at
    ''' 300x100, grp.Left is 400-150=250. When the button is checked, the grid sits at (0,104) with
    ''' size 800x496, leaving a 4-pixel gap; otherwise the grid fills the whole 800x600.
    ''' </summary>
    Private Sub frm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Resize can fire before VisibleMenu has assigned tsb, for example when Load maximizes the
        ' window. Errors here are ignored rather than raised.
        On Error Resume Next
        With grp
            .Top = 0
            .Left = Me.ClientRectangle.Width / 2 - .Width / 2
            .Visible = False
        End With

        If Not tsb.Checked Then
            With dgvSalarioPersonal
                .SetBounds(0, 0, Me.ClientRectangle.Width, Me.ClientRectangle.Height)
            End With
        Else
            grp.Visible = True
            With dgvSalarioPersonal
                .SetBounds(0, grp.Height + 4, Me.ClientRectangle.Width, Me.ClientRectangle.Height - grp.Height - 4)
            End With
        End If
    End Sub

    Private Sub rbt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtPersonal.CheckedChanged, rbtIdentificacion.CheckedChanged
        ' Only the text box that matches the checked radio button stays active.
        ActDes(txtNombre, rbtPersonal.Checked, Nothing, "Vacio", "Vacio")
        ActDes(txtIdentificacion, rbtIdentificacion.Checked, Nothing, "Vacio", "Vacio")
    End Sub

    ''' <summary>
    ''' When Visible is True, this adds the buttons and separators in toolbar order and gives the
    ''' matching menu items the same images. When Visible is False, it disposes the items by name.
    ''' The names are the only link between the two branches, so renaming an item in one branch
    ''' means changing it in the other.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        ' Because of Resume Next, each Dispose in the removal branch still runs even if an earlier
        ' name lookup fails.
        On Error Resume Next
        With ts
            If Visible Then
                ' tsb is reused for every button and is pointed back at tsbBuscar at the end of
                ' this branch.
                tsb = New ToolStripButton
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = My.Resources.Recursos.nuevo24
                ' Each toolbar button calls its menu item's handler, so the toolbar and the menu
                ' do the same thing. Cerrar is wired only here, because tsmCerrar_Click has no
                ' Handles clause.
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
                tsbSep.Name = "tsbSep2"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbBuscar"
                tsb.Text = "Buscar"
                tsb.Image = My.Resources.Recursos.buscar24
                ' The new Buscar button starts out matching the current visibility of grp, so the
                ' filter panel state survives deactivation and reactivation.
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
                tsb = .Items.Item("tsbBuscar")

            Else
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
            ' The Salir menu image is set in both branches.
            tsmSalir.Image = My.Resources.Recursos.salir24

        End With
    End Sub

    Private Sub frm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ' Removing the buttons and clearing frmActivo on deactivation frees the shared strip for
        ' whichever form becomes active next.
        VisibleMenu(False)
        frmActivo = Nothing
    End Sub

    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ts.Visible = True
        frmActivo = Me
        VisibleMenu(True)
        ' The permission check waits until m_blnMostrado is set, because frm_Shown does its own
        ' check the first time.
        If m_blnMostrado Then
            With f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.SALARIO_PERSONAL, g_strConexion, dgvSalarioPersonal), ts, tsmRegistro, dgvSalarioPersonal)
                If Not .PermisoSelect Then Me.Close()
            End With
        End If
    End Sub
    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error Resume Next
        btnBuscar.Image = My.Resources.Recursos.buscar16
        ' Normal error raising is restored after the image load, so a missing grid column below
        ' raises instead of being skipped.
        On Error GoTo 0
        Me.WindowState = FormWindowState.Maximized
        With dgvSalarioPersonal
            ' The ide_salario column is a designer column that is kept hidden. Modificar and
            ' Eliminar read it from the current row to identify the record.
            .Columns("ide_salario").Visible = False
            .AutoGenerateColumns = False
        End With
    End Sub
    Private Sub frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ts.Visible = True
        ' This lays out grp and the grid once the form is visible, then focuses the identification
        ' box.
        frm_Resize(Me, New System.EventArgs)
        txtIdentificacion.Focus()
        With f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.SALARIO_PERSONAL, g_strConexion, dgvSalarioPersonal), ts, tsmRegistro, dgvSalarioPersonal)
            If Not .PermisoSelect Then Me.Close()
        End With
        Me.WindowState = FormWindowState.Maximized
        ' Setting m_blnMostrado last turns on the permission check in later activations.
        m_blnMostrado = True
    End Sub
    Public Sub Cerrar()
        Me.Close()
    End Sub
    Public Sub Buscar()
        ' This toggles the panel the same way tsmBuscar_Click does, but it uses tsb as it is,
        ' skips the focus change and guards against tsb being Nothing.
        grp.Visible = Not grp.Visible
        If tsb IsNot Nothing Then tsb.Checked = grp.Visible
        frm_Resize(Me, New System.EventArgs)
    End Sub
    Public Sub Salir()
        ' This closes mdinomina, not just this form.
        mdinomina.Close()
    End Sub

    Public Sub tsmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        ' This needs insert permission. g_blnEditando is False here and True in
        ' tsmModificar_Click, and that flag is the only difference in how the two open the same
        ' dialog apart from the prefilled fields. The list is refreshed only when the dialog
        ' returns OK.
        With f_ActBarraGeneral(f_Permiso("Insertar", Variables.SALARIO_PERSONAL, g_strConexion, dgvSalarioPersonal), ts, tsmRegistro, dgvSalarioPersonal)
            If .PermisoInsert Then
                g_blnEditando = False
                If frmSalarioTerceroRegistro.ShowDialog = DialogResult.OK Then Buscar_Salario_Personal()
                With f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.SALARIO_PERSONAL, g_strConexion, dgvSalarioPersonal), ts, tsmRegistro, dgvSalarioPersonal)
                    If Not .PermisoSelect Then Me.Close()
                End With
            End If
        End With
    End Sub

    Private Sub tsmModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        On Error GoTo L0
        ' The record is reloaded by the current row's ide_salario instead of being read from the
        ' grid. Then the dialog is filled, and the identification, the personnel selector and the
        ' section are locked so the edit cannot move the record to another person or section.
        With frmSalarioTerceroRegistro
            With f_ActBarraGeneral(f_Permiso("actualizar", Variables.SALARIO_PERSONAL, g_strConexion, dgvSalarioPersonal), ts, tsmRegistro, dgvSalarioPersonal)
                If Not .PermisoUpdate Then Exit Sub
            End With

            Dim DTSalario As DataTable = f_dtDataTable("SELECT * FROM view_nom_tercero_salario WHERE ide_salario ='" & dgvSalarioPersonal.Item("ide_salario", dgvSalarioPersonal.CurrentRow.Index).Value & "'", g_strConexion)
            If DTSalario.Rows.Count > 0 Then
                ActDes(.txtIdentificacion, False, Nothing, "Vacio", "Vacio")
                .btnSeleccionarPersonal.Enabled = False
                f_intEncontrarObjetoLista(.cboSeccion, DTSalario.Rows(0)("ide_seccion"), 0)
                .cboSeccion.Enabled = False
                .txtIdentificacion.Text = DTSalario.Rows(0)("nit_ter")
                .txtCodigo.Text = DTSalario.Rows(0)("cod_ter")
                .txtNombre.Text = DTSalario.Rows(0)("nom_ter")
                ' The salary shown comes from the person's current cargo in
                ' view_thu_tercero_cargo, not from the salary record itself.
                Dim DTSalarioTercero As DataTable = f_dtDataTable("SELECT sal_basico FROM view_thu_tercero_cargo WHERE cod_ter ='" & Replace(.txtCodigo.Text, "'", "''") & "' AND car_actual ='S'", g_strConexion)
                .m_dblValorDiaSalario = DTSalario.Rows(0)("val_dia_salario")
                ' N0 rounds to a whole number and groups digits by the current culture. For
                ' example, 1234567.8 shows as 1,234,568 under comma grouping.
                .txtValorSalario.Text = Format(f_Val(DTSalarioTercero.Rows(0)("sal_basico")), "N0")
                .txtValorMaximoDescuento.Text = Format(f_Val(DTSalario.Rows(0)("val_maximo_descuento")), "N0")
                .txtValorHoraSalario.Text = Format(f_Val(DTSalario.Rows(0)("val_hora_salario")), "N0")
                .txtDiasTrabajados.Text = DTSalario.Rows(0)("dia_trabajados")
                .txtCodigoPresupuesto.Text = DTSalario.Rows(0)("cod_cuenta_presupuesto")
                .txtCuentaPresupuesto.Text = DTSalario.Rows(0)("nom_cuenta_presupuesto")
                .txtCodigoDebitoCausacion.Text = DTSalario.Rows(0)("cod_cuenta_debito_causacion")
                .txtCuentaDebitoCausacion.Text = DTSalario.Rows(0)("nom_cuenta_debito_causacion")
                .txtCodigoCreditoCausacion.Text = DTSalario.Rows(0)("cod_cuenta_credito_causacion")
                .txtCuentaCreditoCausacion.Text = DTSalario.Rows(0)("nom_cuenta_credito_causacion")
                .txtCodigoBanco.Text = DTSalario.Rows(0)("cod_cuenta_banco_pago")
                .txtCuentaBanco.Text = DTSalario.Rows(0)("nom_cuenta_banco_pago")
                .txtCodigoDebitoCausacionniif.Text = DTSalario.Rows(0)("cod_cuenta_debito_causacion_niif")
                .txtCuentaDebitoCausacionniif.Text = DTSalario.Rows(0)("nom_cuenta_debito_causacion_niif")
                .txtCodigoCreditoCausacionniif.Text = DTSalario.Rows(0)("cod_cuenta_credito_causacion_niif")
                .txtCuentaCreditoCausacionniif.Text = DTSalario.Rows(0)("nom_cuenta_credito_causacion_niif")
                .txtCodigoBanconiif.Text = DTSalario.Rows(0)("cod_cuenta_banco_pago_niif")
                .txtCuentaBanconiif.Text = DTSalario.Rows(0)("nom_cuenta_banco_pago_niif")
                f_intEncontrarObjetoLista(.cboAporteSalud, DTSalario.Rows(0)("ide_entidad_salud"), 0)
                f_intEncontrarObjetoLista(.cboAportePension, DTSalario.Rows(0)("ide_entidad_pension"), 0)
                f_intEncontrarObjetoLista(.cboAporteCesantias, DTSalario.Rows(0)("ide_aporte_cesantias"), 0)
                Dim DTTercero As DataTable = f_dtDataTable("SELECT * FROM tercero WHERE cod_ter ='" & Replace(.txtCodigo.Text, "'", "''") & "'", g_strConexion)
                If DTTercero.Rows.Count <> 0 Then
                    ' The maternity box is checked when tip_personal is "SI", and it is disabled
                    ' for a sex_tercero of "M".
                    If DTTercero.Rows(0)("tip_personal") = "SI" Then
                        .chkmaternidad.CheckState = CheckState.Checked
                    Else
                        .chkmaternidad.Checked = False
                    End If
                    If DTTercero.Rows(0)("sex_tercero") = "M" Then
                        .chkmaternidad.Enabled = False
                    End If
                End If
            End If

            g_blnEditando = True
            ' Only an OK result re-runs the search, so a cancelled edit leaves the grid unchanged.
            If .ShowDialog = DialogResult.OK Then
                Me.Buscar_Salario_Personal()
            End If
        End With
        With f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.SALARIO_PERSONAL, g_strConexion, dgvSalarioPersonal), ts, tsmRegistro, dgvSalarioPersonal)
            If Not .PermisoSelect Then Me.Close()
        End With

L0:
        If f_blnError("") Then Exit Sub
    End Sub

    Private Sub tsmCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub tsmEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        On Error GoTo L0
        ' An empty grid exits early, because the steps below read CurrentRow.
        If dgvSalarioPersonal.RowCount = 0 Then Exit Sub
        With f_ActBarraGeneral(f_Permiso("delete", Variables.SALARIO_PERSONAL, g_strConexion, dgvSalarioPersonal), ts, tsmRegistro, dgvSalarioPersonal)
            If Not .PermisoDelete Then Exit Sub
        End With
        ' The confirmation defaults to No, so pressing Enter does not delete anything.
        If MsgBox("Desea eliminar el registro seleccionado.", vbQuestion + vbDefaultButton2 + vbYesNo, g_strApp) = vbNo Then
            Exit Sub
        End If
        ' The delete runs inside g_Tran, and the L0 path passes it to DeshacerTransaccion when
        ' f_blnError reports an error.
        g_Tran = cn.BeginTransaction
        f_intSQL("DELETE FROM nom_salario_tercero WHERE ide_salario ='" & dgvSalarioPersonal.Item("ide_salario", dgvSalarioPersonal.CurrentRow.Index).Value & "'", cn, g_Tran)
        g_Tran.Commit()
        ' The row is removed from the grid directly instead of running the search again.
        dgvSalarioPersonal.Rows.RemoveAt(dgvSalarioPersonal.CurrentRow.Index)
        With f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.SALARIO_PERSONAL, g_strConexion, dgvSalarioPersonal), ts, tsmRegistro, dgvSalarioPersonal)
            If Not .PermisoSelect Then
                Me.Close()
                Exit Sub
            End If
        End With
' Success also reaches L0, so f_blnError is consulted before the handler exits.
L0:
        If f_blnError("") Then DeshacerTransaccion(g_Tran)
        Exit Sub
    End Sub

    Private Sub tsmImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmImprimir.Click
        On Error GoTo L0
        With f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.SALARIO_PERSONAL, g_strConexion, dgvSalarioPersonal), ts, tsmRegistro, dgvSalarioPersonal)
            If Not .PermisoSelect Then
                Me.Close()
                Exit Sub
            End If
        End With
        With frmReporteNet
            ' The report file is loaded from a Reportes folder under the application directory.
            .g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\SALARIO_PERSONAL.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
            ' The entity name is upper-cased and wrapped in single quotes so the formula field
            ' receives it as a string literal.
            .g_Reporte.DataDefinition.FormulaFields.Item("informacion").Text = "'" & UCase(f_strCampo("configuracion", "dat_entidad", g_strConexion)) & "'"
            ' m_strSQL is run again here rather than reusing the grid's data, so the report
            ' reflects the last search criteria with current database contents.
            .g_Reporte.SetDataSource(f_dtDataTable(m_strSQL, g_strConexion))
            .Text = "Talento humano"
            .ShowDialog()
        End With
L0:
        If f_blnError("") Then Exit Sub
    End Sub

    Private Sub tsmBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmBuscar.Click
        grp.Visible = Not grp.Visible
        ' The Buscar button is looked up by name on each call, so tsb points at the live item even
        ' after VisibleMenu has rebuilt the strip.
        tsb = ts.Items.Item("tsbBuscar")
        tsb.Checked = grp.Visible
        frm_Resize(Me, New System.EventArgs)
        txtNombre.Focus()
    End Sub

    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        ' Like Salir, this closes mdinomina.
        mdinomina.Close()
    End Sub
End Class
