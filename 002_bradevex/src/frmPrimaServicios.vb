''' <summary>
''' Lists the rows of nom_aporte_primaservicios for the year in g_intAño and the section picked in
''' cboSeccion, and adds, edits and deletes them through the toolbar ts and a context menu. The
''' constructor fills cboSeccion, and every change of its selection reloads the grid through
''' Llenar_Aporte_Cesantias. Activating the form adds its buttons to ts and deactivating disposes
''' them, so ts carries these buttons only while the form is active. New and edit open
''' frmprimaserviciosregistro as a dialog after setting g_blnEditando to False or True, while delete
''' runs one DELETE inside a transaction on cn. After most actions the PermisoSelect flag returned
''' by f_ActBarraGeneral is checked again, and the form closes when it is False.
''' </summary>
Public Class frmprimaservicios

    ''' <summary>
    ''' Set True only at the end of frm_Shown, so frm_Activated skips its permission check until the
    ''' first display has finished.
    ''' </summary>
    Private m_blnMostrado As Boolean
    Private m_strSQL As String, m_strReporte As String
    ''' <summary>
    ''' One field is reused for every button VisibleMenu creates, so afterwards it holds only the
    ''' last one (Cerrar); clicks are wired with AddHandler rather than through WithEvents.
    ''' </summary>
    Private WithEvents tsb As System.Windows.Forms.ToolStripButton
    Private tsbSep As System.Windows.Forms.ToolStripSeparator

#Region "Funciones y Procedimientos del Formulario"

    ''' <summary>
    ''' Rebinds the grid to the contributions of the current year and selected section, then
    ''' rechecks the select permission, which can close the form.
    ''' </summary>
    Private Sub Llenar_Aporte_Cesantias()


        On Error GoTo controlError
        '*** Verifica si hay ningun elemento selecccionado ***'
        If cboSeccion.SelectedIndex = -1 Then cboSeccion.SelectedIndex = 0
        ' Unbinds the grid first so the previous result set is dropped before the new DataSet is
        ' attached.
        dgvAporteCesantias.DataSource = Nothing
        With dgvAporteCesantias
            ' Single quotes in the section id are doubled before concatenation, so an id A'1 is
            ' sent as 'A''1'; the year is concatenated as text.
            .DataSource = SqlS.f_dsDataSet("SELECT * FROM nom_aporte_primaservicios WHERE año_aporte_primaservicios ='" & g_intAño & "' AND ide_seccion ='" & Replace(ItemData(cboSeccion), "'", "''") & "'", "nom_aporte_primaservicios", cn, Nothing)
            ' DataMember must match the table name given to f_dsDataSet, or the grid shows
            ' nothing.
            .DataMember = "nom_aporte_primaservicios"
            .Refresh() 'Refresca
        End With 'presenta  los valores   

        'Verifica si existe algun registro
        If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.APORTE_CESANTIAS, g_strConexion, dgvAporteCesantias), ts, tsmRegistro, dgvAporteCesantias).PermisoSelect = False Then Me.Close()

controlError:
        f_blnError()
    End Sub

    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)


        ' Each statement after a failed one still runs, so removal keeps going even when one named
        ' item cannot be found or disposed.
        On Error Resume Next
        With ts
            If Visible = True Then
                '*** Insertor tsbNuevo ***'
                tsb = New ToolStripButton
                tsb.Name = "tsbNuevo" : tsb.Text = "Nuevo" : tsb.Image = My.Resources.Recursos.nuevo24
                ' The toolbar button and the context menu item share one handler, so both go
                ' through the same permission check.
                AddHandler tsb.Click, AddressOf tsmNuevo_Click
                .Items.Add(tsb)

                'Menu Contextual de insertar
                tsmNuevo.Image = My.Resources.Recursos.nuevo24

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep1"
                .Items.Add(tsbSep)

                '*** Insertor tsbModificar ***'
                tsb = New ToolStripButton
                tsb.Name = "tsbModificar" : tsb.Text = "Modificar" : tsb.Image = My.Resources.Recursos.modificar24
                AddHandler tsb.Click, AddressOf tsmModificar_Click
                .Items.Add(tsb)

                'Menu Contextual de modificar
                tsmModificar.Image = My.Resources.Recursos.modificar24

                '*** Insertor tsbElinar ***'
                tsb = New ToolStripButton
                tsb.Name = "tsbEliminar" : tsb.Text = "Eliminar" : tsb.Image = My.Resources.Recursos.eliminar24
                AddHandler tsb.Click, AddressOf tsmEliminar_Click
                .Items.Add(tsb)

                'Menu Contextual de delete
                tsmEliminar.Image = My.Resources.Recursos.eliminar24

                'Se Inserta un separador
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep4"
                .Items.Add(tsbSep)


                '*** Insertor tsbCerrar ***'
                tsb = New ToolStripButton
                tsb.Name = "tsbCerrar"
                tsb.Text = "Cerrar"
                tsb.Image = My.Resources.Recursos.cerrar24

                AddHandler tsb.Click, AddressOf tsmCerrar_Click

                .Items.Add(tsb)
            Else
                ' Disposing a ToolStripItem also removes it from its owner's Items, so the next
                ' activation can add fresh buttons without duplicating them.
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
            ' Runs in both branches, so the Salir menu icon is set on every activation and
            ' deactivation.
            tsmSalir.Image = My.Resources.Recursos.salir24
        End With

    End Sub

#End Region

#Region "Eventos del Formulario"

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '***************************************************************
        '*** Procedimiento generico de formularios para la ventana
        '*** Cargar el formulario
        'Configuración del DataGridView
        With dgvAporteCesantias
            ' These columns must already exist among the designer columns; with
            ' AutoGenerateColumns off, binding fills only columns whose names match.
            .Columns("ide_aporte_primaservicios").Visible = False
            .Columns("año_aporte_primaservicios").Visible = False
            .AutoGenerateColumns = False
        End With
    End Sub

    Private Sub frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        'Verifica si existe algun registro
        If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.APORTE_CESANTIAS, g_strConexion, dgvAporteCesantias), ts, tsmRegistro, dgvAporteCesantias).PermisoSelect = False Then Me.Close()

        ' Maximizing and setting the flag come after the permission check, so a form that is
        ' closed here never enables the check in frm_Activated.
        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True
    End Sub

    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        ' Hides the toolbar and releases the form, so a later use needs a new instance.
        ts.Visible = False : Me.Dispose()

    End Sub

    Private Sub frm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate

        ' Pairs with frm_Activated: the buttons exist only while this form is the active one.
        ts.Visible = False
        VisibleMenu(False)

    End Sub

    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

        ' The check below needs m_blnMostrado, because Activated also fires during the first
        ' display, before frm_Shown has run.
        ts.Visible = True
        VisibleMenu()
        'Verifica si existe algun registro
        If m_blnMostrado = True AndAlso f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.APORTE_CESANTIAS, g_strConexion, dgvAporteCesantias), ts, tsmRegistro, dgvAporteCesantias).PermisoSelect = False Then Me.Close()

    End Sub

    Private Sub tsmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        ' Stops before the dialog opens when insert permission is missing.
        If f_ActBarraGeneral(f_Permiso("Insertar", Variables.APORTE_CESANTIAS, g_strConexion, dgvAporteCesantias), ts, tsmRegistro, dgvAporteCesantias).PermisoInsert = False Then Exit Sub

        ' Marks insert mode before frmprimaserviciosregistro is shown.
        g_blnEditando = False

        With frmprimaserviciosregistro
            '*** Muestra el formularrio ***'
            If .ShowDialog = DialogResult.OK Then Llenar_Aporte_Cesantias()
        End With

        'Verifica si existe algun registro
        If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.APORTE_CESANTIAS, g_strConexion, dgvAporteCesantias), ts, tsmRegistro, dgvAporteCesantias).PermisoSelect = False Then Me.Close()
    End Sub

    Private Sub tsmModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmModificar.Click

        On Error GoTo Controlerror

        If f_ActBarraGeneral(f_Permiso("actualizar", Variables.APORTE_CESANTIAS, g_strConexion, dgvAporteCesantias), ts, tsmRegistro, dgvAporteCesantias).PermisoUpdate = False Then Exit Sub

        Dim dt As DataTable
        ' The id comes from the grid's current row with quotes doubled; with no current row this
        ' fails and control jumps to Controlerror.
        dt = f_dtDataTable("SELECT * FROM nom_aporte_primaservicios WHERE ide_aporte_primaservicios ='" & Replace(Convert.ToString(dgvAporteCesantias.Item("ide_aporte_primaservicios", dgvAporteCesantias.CurrentRow.Index).Value), "'", "''") & "'", g_strConexion)

        With frmprimaserviciosregistro
            '*** Cuando el dt tiene filas ***'
            If dt.Rows.Count > 0 Then
                ' Looks up the section name for the row's ide_seccion in nom_nomina_seccion and
                ' selects it in the dialog's section list.
                f_intEncontrarObjetoLista(.cboSeccion, f_strCampo("nom_nomina_seccion", "nom_seccion", "ide_seccion ='" & Replace(Convert.ToString(dt.Rows(0).Item("ide_seccion")), "'", "''") & "'", g_strConexion))
                .txtFondoCesantias.Text = dt.Rows(0).Item("nom_aporte_primaservicios")
                ' N0 rounds to whole units with grouping and N4 keeps four decimals, e.g.
                ' 1234567.5 shows as 1,234,568 and 0.08333 as 0.0833, with separators taken from
                ' the current culture.
                .txtValorFondoCesantias.Text = Format(f_Val(dt.Rows(0).Item("val_aporte_primaservicios")), "N0")
                .txtPorcentajeFondoCesantias.Text = Format(f_Val(dt.Rows(0).Item("por_aporte_primaservicios")), "N4")
                .cboClaseFondoCesantias.Text = dt.Rows(0).Item("cla_aporte_primaservicios")
                .txtCodigoPresupuesto.Text = dt.Rows(0).Item("cod_cuenta_presupuesto")
                .txtCuentaPresupuesto.Text = dt.Rows(0).Item("nom_cuenta_presupuesto")
                .txtCodigoDebitoCausacion.Text = dt.Rows(0).Item("cod_cuenta_debito_causacion")
                .txtCuentaDebitoCausacion.Text = dt.Rows(0).Item("nom_cuenta_debito_causacion")
                .txtCodigoCreditoCausacion.Text = dt.Rows(0).Item("cod_cuenta_credito_causacion")
                .txtCuentaCreditoCausacion.Text = dt.Rows(0).Item("nom_cuenta_credito_causacion")
                .txtCodigoBancoPago.Text = dt.Rows(0).Item("cod_cuenta_banco_pago")
                .txtCuentaBancoPago.Text = dt.Rows(0).Item("nom_cuenta_banco_pago")

                .txtCodigo.Text = dt.Rows(0).Item("cod_tercero")
                .txtIdentificacion.Text = dt.Rows(0).Item("nit_tercero")
                .txtNombre.Text = dt.Rows(0).Item("nom_tercero")
                f_intEncontrarObjetoLista(.cboDepende, CStr(dt.Rows(0).Item("cod_depende")), 0)
                'Se deshabilita para no cambiarlo. 
                .cboSeccion.Enabled = False
            End If
        End With

        ' Edit mode is set only after the fields are filled and just before the dialog is shown.
        g_blnEditando = True

        With frmprimaserviciosregistro
            '*** Muestra el formularrio ***'
            If .ShowDialog = DialogResult.OK Then Llenar_Aporte_Cesantias()
        End With

        ' Reloads the grid whatever the dialog returned.
        Llenar_Aporte_Cesantias()

        'Verifica si existe algun registro
        If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.APORTE_CESANTIAS, g_strConexion, dgvAporteCesantias), ts, tsmRegistro, dgvAporteCesantias).PermisoSelect = False Then Me.Close()

Controlerror:
        f_blnError()
    End Sub

    Private Sub tsmEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click

        On Error GoTo Controlerror

        ' An empty grid exits before any permission lookup or prompt.
        If dgvAporteCesantias.RowCount = 0 Then Exit Sub
        If f_ActBarraGeneral(f_Permiso("delete", Variables.APORTE_CESANTIAS, g_strConexion, dgvAporteCesantias), ts, tsmRegistro, dgvAporteCesantias).PermisoDelete = False Then Exit Sub

        ' DefaultButton2 makes No the default answer, so pressing Enter keeps the record.
        If MsgBox("Desea eliminar el registro seleccionado.", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, g_strApp) = MsgBoxResult.No Then Exit Sub

        'Para control de Transacciones
        g_Tran = cn.BeginTransaction

        ' Deletes by the current row's id inside g_Tran, so the delete becomes final only at
        ' Commit.
        f_intSQL("DELETE FROM nom_aporte_primaservicios WHERE ide_aporte_primaservicios ='" & Replace(Convert.ToString(dgvAporteCesantias.Item("ide_aporte_primaservicios", dgvAporteCesantias.CurrentRow.Index).Value), "'", "''") & "'", cn, g_Tran)

        ' The commit comes before the grid row is removed, so the grid changes only after the
        ' database has.
        g_Tran.Commit()
        ' Removes the row locally instead of querying the table again.
        dgvAporteCesantias.Rows.RemoveAt(dgvAporteCesantias.CurrentRow.Index)

        'Verifica si existe algun registro
        If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.APORTE_CESANTIAS, g_strConexion, dgvAporteCesantias), ts, tsmRegistro, dgvAporteCesantias).PermisoSelect = False Then Me.Close() : Exit Sub
Controlerror:
        ' The transaction is passed to DeshacerTransaccion only when f_blnError returns True.
        If f_blnError() Then DeshacerTransaccion(g_Tran)
    End Sub

    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click

        ' Closes mdinomina, not only this form.
        mdinomina.Close()

    End Sub

    ''' <summary>
    ''' Has no Handles clause; it runs only through the AddHandler in VisibleMenu.
    ''' </summary>
    Private Sub tsmCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        'Cierra el formularrio
        Me.Close()

    End Sub

    Private Sub tsmImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Verifica si existe algun registro
        If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.APORTE_CESANTIAS, g_strConexion, dgvAporteCesantias), ts, tsmRegistro, dgvAporteCesantias).PermisoSelect = False Then Me.Close() : Exit Sub

        On Error GoTo Controlerror

        With frmReporteNet

            ' The report file is read from a Reportes folder under the application's directory.
            .g_Reporte.Load(My.Application.Info.DirectoryPath + "\Reportes\APORTE_CESANTIAS.rpt")
            ' m_strReporte is used as the report's record selection formula.
            .g_Reporte.RecordSelectionFormula = m_strReporte

            '*** Cargar el reporte como base de datos ***'
            With .g_Reporte.DataDefinition
            End With

            .Text = "Aporte Cesantías"
            .ShowDialog()
        End With

Controlerror:
        f_blnError()
    End Sub

    Private Sub cboSeccion_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSeccion.SelectedIndexChanged
        ' Every selection change queries the database again.
        Llenar_Aporte_Cesantias()
    End Sub

#End Region

    Public Sub New()

        '*** Llamada necesaria para el diseñador.
        InitializeComponent()
        ' Called after InitializeComponent so that cboSeccion exists; it fills the section list
        ' from nom_nomina_seccion.
        LlenarObjeto("nom_nomina_seccion", "nom_seccion", "ide_seccion", "", "nom_seccion", cboSeccion, g_strConexion, -1)
        '*** Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub
End Class
