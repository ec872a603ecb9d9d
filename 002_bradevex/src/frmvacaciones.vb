''' <summary>
''' Lists the vacation contribution records in nom_aporte_vacaciones for the current year and the
''' selected section, and adds, edits or deletes them through the frmvacacionesregistro dialog.
''' Activation builds this form's buttons on the shared strip ts, and deactivation disposes them by
''' name, so the buttons exist only while the form is active. Before each action the code asks
''' f_ActBarraGeneral with f_Permiso for the matching permission. A missing select permission closes
''' the form. Changing the section reloads the grid through Llenar_Aporte_Cesantias, and
''' m_blnMostrado holds back the activation check until frm_Shown has done the first one.
''' </summary>
Public Class frmvacaciones
    ''' <summary>
    ''' Set only in frm_Shown; while False, frm_Activated skips its permission check.
    ''' </summary>
    Private m_blnMostrado As Boolean
    Private m_strSQL As String
    ''' <summary>
    ''' Passed as the report's RecordSelectionFormula in tsmImprimir_Click.
    ''' </summary>
    Private m_strReporte As String

    ''' <summary>
    ''' Reused for every button VisibleMenu creates; afterwards it refers to the last one, Cerrar.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    Private tsbSep As ToolStripSeparator
    ''' <summary>
    ''' Hides the shared strip and disposes this form's buttons, so the next activation adds them
    ''' again without duplicates.
    ''' </summary>
    Private Sub frm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles Me.Deactivate
        ts.Visible = False
        VisibleMenu(False)

    End Sub

    ''' <summary>
    ''' Every activation rebuilds the buttons; once the form has been shown, it also rechecks select
    ''' permission and closes the form if that permission is gone.
    ''' </summary>
    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ts.Visible = True
        VisibleMenu(True)
        If m_blnMostrado Then
            If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.APORTE_CESANTIAS, g_strConexion, dgvAporteCesantias), ts, tsmRegistro, dgvAporteCesantias).PermisoSelect Then
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reloads the grid for year g_intAño and the selected section. An error jumps to L0, and
    ''' success also falls through to L0, so pg.f_blnError("") runs on every call.
    ''' </summary>
    Private Sub Llenar_Aporte_Cesantias()
        On Error GoTo L0
        If Me.cboSeccion.SelectedIndex = -1 Then
            ' Moving from -1 to 0 raises SelectedIndexChanged, which calls this method again, so
            ' the grid loads once inside that nested call and once more here. With an empty list
            ' this assignment fails and control jumps to L0.
            Me.cboSeccion.SelectedIndex = 0
        End If

        ' Clearing the source first forces a full rebind when the new DataSet is assigned.
        dgvAporteCesantias.DataSource = Nothing
        With dgvAporteCesantias
            ' Both values are compared as quoted strings; with section item data 3, for example,
            ' the filter ends in ide_seccion ='3'.
            .DataSource = f_dsDataSet("SELECT * FROM nom_aporte_vacaciones WHERE año_aporte_vacaciones =" & "'" & g_intAño & "'" & " AND ide_seccion =" & "'" & pg.ItemData(cboSeccion) & "'", "nom_aporte_vacaciones", cn, Nothing)
            .DataMember = "nom_aporte_vacaciones"
            .Refresh()
        End With


        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.APORTE_CESANTIAS, g_strConexion, dgvAporteCesantias), ts, tsmRegistro, dgvAporteCesantias).PermisoSelect Then
            Me.Close()
        End If
L0:
        pg.f_blnError("")

    End Sub

    ''' <summary>
    ''' True adds Nuevo, a separator, Modificar, Eliminar, a separator and Cerrar to ts, and sets
    ''' the matching menu images. False disposes items looked up by name. On Error Resume Next
    ''' passes over any name the strip does not hold, because Items.Item then returns Nothing.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        On Error Resume Next

        With ts
            If Visible Then
                'Button New
                tsb = New System.Windows.Forms.ToolStripButton
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = My.Resources.Recursos.nuevo24
                ' The toolbar buttons call the same handlers as the menu items, so both run the
                ' same permission checks.
                AddHandler tsb.Click, AddressOf tsmNuevo_Click
                .Items.Add(tsb)

                tsmNuevo.Image = My.Resources.Recursos.nuevo24

                tsbSep = New System.Windows.Forms.ToolStripSeparator
                tsbSep.Name = "tsbSep1"
                .Items.Add(tsbSep)

                'Button Modificar
                tsb = New System.Windows.Forms.ToolStripButton
                tsb.Name = "tsbModificar"
                tsb.Text = "Modificar"
                tsb.Image = My.Resources.Recursos.modificar24
                AddHandler tsb.Click, AddressOf tsmModificar_Click
                .Items.Add(tsb)

                tsmModificar.Image = My.Resources.Recursos.modificar24

                'Button Eliminar
                tsb = New System.Windows.Forms.ToolStripButton
                tsb.Name = "tsbEliminar"
                tsb.Text = "Eliminar"
                tsb.Image = My.Resources.Recursos.eliminar24
                AddHandler tsb.Click, AddressOf tsmEliminar_Click
                .Items.Add(tsb)

                tsmEliminar.Image = My.Resources.Recursos.eliminar24

                tsbSep = New System.Windows.Forms.ToolStripSeparator
                tsbSep.Name = "tsbSep4"
                .Items.Add(tsbSep)

                'Button Close
                tsb = New System.Windows.Forms.ToolStripButton
                tsb.Name = "tsbCerrar"
                tsb.Text = "Cerrar"
                tsb.Image = My.Resources.Recursos.cerrar24
                AddHandler tsb.Click, AddressOf tsmCerrar_Click
                .Items.Add(tsb)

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

            ' Runs in both branches, so the exit menu always gets its image.
            tsmSalir.Image = My.Resources.Recursos.salir24
        End With

    End Sub

    ''' <summary>
    ''' With AutoGenerateColumns off, binding fills only the designer's columns. The id and year
    ''' columns stay hidden but keep the values that the edit and delete handlers read.
    ''' </summary>
    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        With dgvAporteCesantias
            .Columns("ide_aporte_primaservicios").Visible = False
            .Columns("año_aporte_primaservicios").Visible = False
            .AutoGenerateColumns = False

        End With

    End Sub

    ''' <summary>
    ''' Does the first select check, then sets m_blnMostrado so that later activations repeat the
    ''' check.
    ''' </summary>
    Private Sub frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.APORTE_CESANTIAS, g_strConexion, dgvAporteCesantias), ts, tsmRegistro, dgvAporteCesantias).PermisoSelect Then
            Me.Close()
        End If
        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True

    End Sub

    ''' <summary>
    ''' Hides the shared strip and disposes the form, so the next opening gets a fresh instance.
    ''' </summary>
    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) _
    Handles Me.FormClosed
        ts.Visible = False
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' Needs insert permission. Clearing g_blnEditando marks the dialog as opened for a new record,
    ''' while tsmModificar_Click sets it to True. The grid reloads only when the dialog returns OK.
    ''' </summary>
    Private Sub tsmNuevo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click

        If Not f_ActBarraGeneral(f_Permiso("Insertar", Variables.APORTE_CESANTIAS, g_strConexion, dgvAporteCesantias), ts, tsmRegistro, dgvAporteCesantias).PermisoInsert Then

            Exit Sub
        End If

        g_blnEditando = False
        With frmvacacionesregistro

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Llenar_Aporte_Cesantias()

            End If

        End With

        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.APORTE_CESANTIAS, g_strConexion, dgvAporteCesantias), ts, tsmRegistro, dgvAporteCesantias).PermisoSelect Then
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Needs update permission. Reads the row whose id sits in the hidden column, fills the dialog,
    ''' fixes the section and opens the dialog with g_blnEditando True. After the dialog closes, the
    ''' grid reloads whatever the result.
    ''' </summary>
    Private Sub tsmModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        On Error GoTo L0

        Dim dtTable As DataTable

        With frmvacacionesregistro
            If Not f_ActBarraGeneral(f_Permiso("actualizar", Variables.APORTE_CESANTIAS, g_strConexion, dgvAporteCesantias), ts, tsmRegistro, dgvAporteCesantias).PermisoUpdate Then
                Exit Sub
            End If

            ' With an empty grid CurrentRow is Nothing, so this line fails and control goes to L0
            ' without opening the dialog.
            dtTable = f_dtDataTable("SELECT * FROM nom_aporte_vacaciones WHERE ide_aporte_vacaciones =" & "'" & dgvAporteCesantias("ide_aporte_primaservicios", dgvAporteCesantias.CurrentRow.Index).Value & "'", g_strConexion)

            If dtTable.Rows.Count > 0 Then
                ' Looks up the section name for the stored id with f_strCampo, then selects that
                ' name in the dialog's combo.
                pg.f_intEncontrarObjetoLista(.cboSeccion, f_strCampo("nom_nomina_seccion", "nom_seccion", "ide_seccion =" & "'" & dtTable.Rows(0)("ide_seccion") & "'", g_strConexion))
                .txtFondoCesantias.Text = CStr(dtTable.Rows(0)("nom_aporte_vacaciones"))
                ' N0 shows no decimals and N4 shows four, so 1234.4 becomes "1,234" and 0.085
                ' becomes "0.0850", with separators taken from the current culture.
                .txtValorFondoCesantias.Text = Format$(pg.f_Val(dtTable.Rows(0)("val_aporte_vacaciones")), "N0")
                .txtPorcentajeFondoCesantias.Text = Format$(pg.f_Val(dtTable.Rows(0)("por_aporte_vacaciones")), "N4")
                .cboClaseFondoCesantias.Text = CStr(dtTable.Rows(0)("cla_aporte_vacaciones"))
                .txtCodigoPresupuesto.Text = CStr(dtTable.Rows(0)("cod_cuenta_presupuesto"))
                .txtCuentaPresupuesto.Text = CStr(dtTable.Rows(0)("nom_cuenta_presupuesto"))
                .txtCodigoDebitoCausacion.Text = CStr(dtTable.Rows(0)("cod_cuenta_debito_causacion"))
                .txtCuentaDebitoCausacion.Text = CStr(dtTable.Rows(0)("nom_cuenta_debito_causacion"))
                .txtCodigoCreditoCausacion.Text = CStr(dtTable.Rows(0)("cod_cuenta_credito_causacion"))
                .txtCuentaCreditoCausacion.Text = CStr(dtTable.Rows(0)("nom_cuenta_credito_causacion"))
                .txtCodigoBancoPago.Text = CStr(dtTable.Rows(0)("cod_cuenta_banco_pago"))
                .txtCuentaBancoPago.Text = CStr(dtTable.Rows(0)("nom_cuenta_banco_pago"))
                .txtCodigo.Text = CStr(dtTable.Rows(0)("cod_tercero"))
                .txtIdentificacion.Text = CStr(dtTable.Rows(0)("nit_tercero"))
                .txtNombre.Text = CStr(dtTable.Rows(0)("nom_tercero"))
                pg.f_intEncontrarObjetoLista(.cboDepende, CStr(dtTable.Rows(0)("cod_depende")), 0)
                ' Keeps the section fixed while an existing record is edited.
                .cboSeccion.Enabled = False
            End If

            g_blnEditando = True
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Llenar_Aporte_Cesantias()

            End If

        End With

        ' Runs after the dialog closes whether or not it returned OK.
        Llenar_Aporte_Cesantias()
        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.APORTE_CESANTIAS, g_strConexion, dgvAporteCesantias), ts, tsmRegistro, dgvAporteCesantias).PermisoSelect Then
            Me.Close()

        End If
L0:
        pg.f_blnError("")

    End Sub

    ''' <summary>
    ''' Leaves at once when the grid is empty, without delete permission, or when the user answers
    ''' No. Otherwise it deletes the current row's record inside a transaction on cn, commits, and
    ''' removes the row from the grid.
    ''' </summary>
    Private Sub tsmEliminar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        On Error GoTo L0

        If dgvAporteCesantias.RowCount = 0 Then
            Exit Sub

        End If

        If Not f_ActBarraGeneral(f_Permiso("delete", Variables.APORTE_CESANTIAS, g_strConexion, dgvAporteCesantias), ts, tsmRegistro, dgvAporteCesantias).PermisoDelete Then
            Exit Sub

        End If

        ' DefaultButton2 makes No the default answer, so pressing Enter does not delete.
        If MsgBox("Desea eliminar el registro seleccionado.", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, g_strApp) = MsgBoxResult.No Then
            Exit Sub

        End If

        ' An error after this point reaches L0, where DeshacerTransaccion is called with g_Tran
        ' whenever f_blnError reports an error.
        g_Tran = cn.BeginTransaction

        'Borrar de la base de datos
        f_intSQL("DELETE FROM nom_aporte_vacaciones WHERE ide_aporte_vacaciones =" & "'" & dgvAporteCesantias("ide_aporte_primaservicios", dgvAporteCesantias.CurrentRow.Index).Value & "'", cn, g_Tran)
        g_Tran.Commit()

        'Borrar de la grilla
        dgvAporteCesantias.Rows.RemoveAt(dgvAporteCesantias.CurrentRow.Index)

        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.APORTE_CESANTIAS, g_strConexion, dgvAporteCesantias), ts, tsmRegistro, dgvAporteCesantias).PermisoSelect Then
            Me.Close()
            Exit Sub
        End If


L0:
        If pg.f_blnError("") Then DeshacerTransaccion(g_Tran)

    End Sub

    ''' <summary>
    ''' Closes the main form mdinomina, not only this one.
    ''' </summary>
    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        mdinomina.Close()
    End Sub

    ''' <summary>
    ''' Wired only by AddHandler in VisibleMenu, to the Cerrar button.
    ''' </summary>
    Private Sub tsmCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()

    End Sub

    ''' <summary>
    ''' The permission check runs before On Error is set, so an error in it is not caught here. The
    ''' report file comes from the Reportes folder under the application directory, and m_strReporte
    ''' filters its records.
    ''' </summary>
    Private Sub tsmImprimir_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.APORTE_CESANTIAS, g_strConexion, dgvAporteCesantias), ts, tsmRegistro, dgvAporteCesantias).PermisoSelect Then
            Me.Close()

            Exit Sub
        End If

        On Error GoTo L0

        With frmReporteNet
            .g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\APORTE_CESANTIAS.rpt")
            .g_Reporte.RecordSelectionFormula = m_strReporte

            With .g_Reporte.DataDefinition

            End With

            .Text = "Aporte Cesantías"
            .ShowDialog()
        End With

L0:
        pg.f_blnError("")

    End Sub


    ''' <summary>
    ''' InitializeComponent must run first so that cboSeccion exists before LlenarObjeto fills it
    ''' with the names from nom_nomina_seccion, keyed by ide_seccion.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        LlenarObjeto("nom_nomina_seccion", "nom_seccion", "ide_seccion", "", "nom_seccion", cboSeccion, g_strConexion, -1)

    End Sub
    ''' <summary>
    ''' Each change of section reloads the grid.
    ''' </summary>
    Private Sub cboSeccion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSeccion.SelectedIndexChanged
        Llenar_Aporte_Cesantias()

    End Sub


End Class
