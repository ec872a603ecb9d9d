''' <summary>
''' Windows form that lists the rows of nom_aporte_parafiscal for the year in g_intAño and the
''' section chosen in cboSeccion. It opens frmAporteParafiscalRegistro to add or edit a row, and
''' deletes the selected row inside a transaction. The constructor fills the section combo, and each
''' change of selection reloads the grid through Llenar_Aporte_Parafiscal. Each action first asks
''' SqlS.f_Permiso for the matching right and passes the result to SqlS.f_ActBarraGeneral to update
''' the toolbar ts and menu. The form closes whenever the select right is missing. Toolbar buttons
''' are added when the form is activated and disposed when it is deactivated, and m_blnMostrado
''' holds back the activation check until Shown has run.
''' </summary>
Public Class frmAporteParafiscal
    ''' <summary>
    ''' Set only at the end of frm_Shown, so frm_Activated skips its permission check until the
    ''' first check in Shown has been done.
    ''' </summary>
    Private m_blnMostrado As Boolean
    Private m_strSQL As String
    ''' <summary>
    ''' Passed to the report as its RecordSelectionFormula in tsmImprimir_Click.
    ''' </summary>
    Private m_strReporte As String
    ''' <summary>
    ''' Reused for every button VisibleMenu creates; clicks are wired per button with AddHandler,
    ''' not through a Handles clause on this field.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    Private tsbSep As ToolStripSeparator
    
    ''' <summary>
    ''' Removing the buttons here means each activation rebuilds them; without it every activation
    ''' would append another set to ts.
    ''' </summary>
    Private Sub frm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ts.Visible = False
        VisibleMenu(False)
    End Sub
    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ts.Visible = True
        VisibleMenu(True)
        ' Once the form has been shown, each reactivation checks the select right again and closes
        ' the form if it is no longer granted.
        If m_blnMostrado Then
            Dim myPer As clsPermiso
            myPer = SqlS.f_Permiso("Seleccionar", Variables.APORTE_PARAFISCAL, g_strConexion, dgvAporteParafiscal)
            SqlS.f_ActBarraGeneral(myPer, ts, tsmRegistro, dgvAporteParafiscal)
            If Not myPer.PermisoSelect Then Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Reloads the grid for the current year and the selected section, then refreshes the toolbar
    ''' from the select right.
    ''' </summary>
    Private Sub Llenar_Aporte_Parafiscal()
        On Error GoTo L0
        ' Setting SelectedIndex to 0 raises SelectedIndexChanged, which calls this method again
        ' before this call goes on; on an empty combo the assignment raises an error that jumps to
        ' L0.
        If cboSeccion.SelectedIndex = -1 Then cboSeccion.SelectedIndex = 0
        ' The old binding is cleared before the new DataSet and its DataMember are set.
        dgvAporteParafiscal.DataSource = Nothing
        With Me.dgvAporteParafiscal
            ' Single quotes in the section key from pg.ItemData are doubled so the value stays
            ' inside its SQL literal.
            .DataSource = SqlS.f_dsDataSet("SELECT * FROM nom_aporte_parafiscal WHERE año_parafiscal ='" & g_intAño & "' AND ide_seccion ='" & Replace(pg.ItemData(cboSeccion), "'", "''") & "'", "nom_aporte_parafiscal", cn, Nothing)
            .DataMember = "nom_aporte_parafiscal"
            .Refresh()
        End With
        Dim myPer As clsPermiso
        myPer = SqlS.f_Permiso("Seleccionar", Variables.APORTE_PARAFISCAL, g_strConexion, dgvAporteParafiscal)
        SqlS.f_ActBarraGeneral(myPer, ts, tsmRegistro, dgvAporteParafiscal)
        If Not myPer.PermisoSelect Then Me.Close()
' Execution also falls through to this label on success, so pg.f_blnError runs after every load.
L0:
        pg.f_blnError("")
    End Sub
    ''' <summary>
    ''' True adds Nuevo, a separator, Modificar, Eliminar, a separator and Cerrar, and sets the menu
    ''' images; False disposes items by name, which removes them from ts. On Error Resume Next lets
    ''' the removal continue past names that this method never adds.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        On Error Resume Next
        With ts
            If Visible Then
                tsb = New ToolStripButton
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = My.Resources.Recursos.nuevo24
                ' The toolbar buttons call the same handlers as the menu items, so both paths go
                ' through the same permission checks.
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
                ' tsmCerrar_Click has no Handles clause, so this AddHandler is its only wiring.
                AddHandler tsb.Click, AddressOf tsmCerrar_Click
                .Items.Add(tsb)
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
    ''' AutoGenerateColumns is turned off so that binding in Llenar_Aporte_Parafiscal keeps the
    ''' designer columns, including the two hidden key and year columns, instead of adding one
    ''' column per table field.
    ''' </summary>
    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With Me.dgvAporteParafiscal
            .Columns("ide_parafiscal").Visible = False
            .Columns("año_parafiscal").Visible = False
            .AutoGenerateColumns = False
        End With
    End Sub
    ''' <summary>
    ''' Runs the first permission check, maximizes the window, and only then sets m_blnMostrado so
    ''' that later activations check again.
    ''' </summary>
    Private Sub frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim myPer As clsPermiso
        myPer = SqlS.f_Permiso("Seleccionar", Variables.APORTE_PARAFISCAL, g_strConexion, dgvAporteParafiscal)
        SqlS.f_ActBarraGeneral(myPer, ts, tsmRegistro, dgvAporteParafiscal)
        If Not myPer.PermisoSelect Then Me.Close()
        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True
    End Sub
    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ts.Visible = False
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Needs the insert right. g_blnEditando is set to False here and to True in tsmModificar_Click
    ''' before the same dialog opens. The grid is reloaded only when the dialog returns OK.
    ''' </summary>
    Private Sub tsmNuevo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        Dim myPer As clsPermiso
        myPer = SqlS.f_Permiso("Insertar", Variables.APORTE_PARAFISCAL, g_strConexion, dgvAporteParafiscal)
        SqlS.f_ActBarraGeneral(myPer, ts, tsmRegistro, dgvAporteParafiscal)
        If Not myPer.PermisoInsert Then Exit Sub
        g_blnEditando = False
        With frmAporteParafiscalRegistro
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Llenar_Aporte_Parafiscal()
            End If
        End With
        myPer = SqlS.f_Permiso("Seleccionar", Variables.APORTE_PARAFISCAL, g_strConexion, dgvAporteParafiscal)
        SqlS.f_ActBarraGeneral(myPer, ts, tsmRegistro, dgvAporteParafiscal)
        If Not myPer.PermisoSelect Then Me.Close()
    End Sub
    ''' <summary>
    ''' Needs the update right. Reads the record whose ide_parafiscal is in the current grid row and
    ''' copies its fields into the dialog. If there is no current row, CurrentRow is Nothing and the
    ''' error jumps to L0.
    ''' </summary>
    Private Sub tsmModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        On Error GoTo L0
        Dim dtDatos As DataTable
        With frmAporteParafiscalRegistro
            Dim myPer As clsPermiso
            myPer = SqlS.f_Permiso("actualizar", Variables.APORTE_PARAFISCAL, g_strConexion, dgvAporteParafiscal)
            SqlS.f_ActBarraGeneral(myPer, ts, tsmRegistro, dgvAporteParafiscal)
            If Not myPer.PermisoUpdate Then Exit Sub
            dtDatos = SqlS.f_dtDataTable("SELECT * FROM nom_aporte_parafiscal WHERE ide_parafiscal ='" & Replace(Convert.ToString(dgvAporteParafiscal.Item("ide_parafiscal", dgvAporteParafiscal.CurrentRow.Index).Value), "'", "''") & "'", g_strConexion)
            If dtDatos.Rows.Count > 0 Then
                ' The section combo is matched by its display text, nom_seccion, which is looked
                ' up from the stored ide_seccion.
                pg.f_intEncontrarObjetoLista(.cboSeccion, SqlS.f_strCampo("nom_nomina_seccion", "nom_seccion", "ide_seccion ='" & Replace(Convert.ToString(dtDatos.Rows(0).Item("ide_seccion")), "'", "''") & "'", g_strConexion))
                .txtNombreParafiscal.Text = dtDatos.Rows(0).Item("nom_parafiscal")
                ' N0 and N4 format with group separators and 0 or 4 decimals; under an en-US
                ' culture, 1234567 shows as "1,234,567" and 0.52 as "0.5200".
                .txtValorParafiscal.Text = Format(pg.f_Val(dtDatos.Rows(0).Item("val_parafiscal")), "N0")
                .txtPorcentajeParafiscal.Text = Format(pg.f_Val(dtDatos.Rows(0).Item("por_parafiscal")), "N4")
                .txtCodigoPresupuesto.Text = dtDatos.Rows(0).Item("cod_cuenta_presupuesto")
                .txtCuentaPresupuesto.Text = dtDatos.Rows(0).Item("nom_cuenta_presupuesto")
                .txtCodigoDebitoCausacion.Text = dtDatos.Rows(0).Item("cod_cuenta_debito_causacion")
                .txtCuentaDebitoCausacion.Text = dtDatos.Rows(0).Item("nom_cuenta_debito_causacion")
                .txtCodigoCreditoCausacion.Text = dtDatos.Rows(0).Item("cod_cuenta_credito_causacion")
                .txtCuentaCreditoCausacion.Text = dtDatos.Rows(0).Item("nom_cuenta_credito_causacion")
                .txtCodigoBancoPago.Text = dtDatos.Rows(0).Item("cod_cuenta_banco_pago")
                .txtCuentaBancoPago.Text = dtDatos.Rows(0).Item("nom_cuenta_banco_pago")
                .txtCodigo.Text = dtDatos.Rows(0).Item("cod_tercero")
                .txtIdentificacion.Text = dtDatos.Rows(0).Item("nit_tercero")
                .txtNombre.Text = dtDatos.Rows(0).Item("nom_tercero")
                pg.f_intEncontrarObjetoLista(.cboDepende, CStr(dtDatos.Rows(0).Item("cod_depende")), 0)
            End If
            g_blnEditando = True
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Llenar_Aporte_Parafiscal()
            End If
        End With
        ' Runs whatever the dialog returned, so after OK the grid is loaded twice.
        Llenar_Aporte_Parafiscal()
        Dim myPerSel As clsPermiso
        myPerSel = SqlS.f_Permiso("Seleccionar", Variables.APORTE_PARAFISCAL, g_strConexion, dgvAporteParafiscal)
        SqlS.f_ActBarraGeneral(myPerSel, ts, tsmRegistro, dgvAporteParafiscal)
        If Not myPerSel.PermisoSelect Then Me.Close()
L0:
        pg.f_blnError("")
    End Sub
    ''' <summary>
    ''' Returns at once on an empty grid, then needs the delete right and a confirmation whose
    ''' default button is No.
    ''' </summary>
    Private Sub tsmEliminar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        On Error GoTo L0
        If dgvAporteParafiscal.RowCount = 0 Then Exit Sub
        Dim myPer As clsPermiso
        myPer = SqlS.f_Permiso("delete", Variables.APORTE_PARAFISCAL, g_strConexion, dgvAporteParafiscal)
        SqlS.f_ActBarraGeneral(myPer, ts, tsmRegistro, dgvAporteParafiscal)
        If Not myPer.PermisoDelete Then Exit Sub
        If MsgBox("Desea eliminar el registro seleccionado.", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, g_strApp) = MsgBoxResult.No Then Exit Sub
        ' The DELETE runs on cn inside g_Tran. After the commit, the row is removed from the grid
        ' directly rather than by querying again.
        g_Tran = cn.BeginTransaction
        SqlS.f_intSQL("DELETE FROM nom_aporte_parafiscal WHERE ide_parafiscal ='" & Replace(Convert.ToString(dgvAporteParafiscal.Item("ide_parafiscal", dgvAporteParafiscal.CurrentRow.Index).Value), "'", "''") & "'", cn, g_Tran)
        g_Tran.Commit()
        dgvAporteParafiscal.Rows.RemoveAt(dgvAporteParafiscal.CurrentRow.Index)
        myPer = SqlS.f_Permiso("Seleccionar", Variables.APORTE_PARAFISCAL, g_strConexion, dgvAporteParafiscal)
        SqlS.f_ActBarraGeneral(myPer, ts, tsmRegistro, dgvAporteParafiscal)
        If Not myPer.PermisoSelect Then Me.Close() : Exit Sub
L0:
        ' Both the error path and the normal path reach this line; when pg.f_blnError returns
        ' True, g_Tran is handed to SqlS.DeshacerTransaccion.
        If pg.f_blnError("") Then SqlS.DeshacerTransaccion(g_Tran)
    End Sub
    Private Sub tsmSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        ' Closes mdinomina, not only this form.
        mdinomina.Close()
    End Sub
    Private Sub tsmCerrar_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
    ''' <summary>
    ''' Checks the select right, loads APORTE_PARAFISCAL.rpt from the Reportes folder beside the
    ''' executable, applies m_strReporte as the selection filter and shows frmReporteNet modally.
    ''' </summary>
    Private Sub tsmImprimir_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim myPer As clsPermiso
        myPer = SqlS.f_Permiso("Seleccionar", Variables.APORTE_PARAFISCAL, g_strConexion, dgvAporteParafiscal)
        SqlS.f_ActBarraGeneral(myPer, ts, tsmRegistro, dgvAporteParafiscal)
        If Not myPer.PermisoSelect Then Me.Close() : Exit Sub
        On Error GoTo L0
        With frmReporteNet
            .g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\APORTE_PARAFISCAL.rpt")
            .g_Reporte.RecordSelectionFormula = m_strReporte
            Dim myDef As CrystalDecisions.CrystalReports.Engine.DataDefinition
            myDef = .g_Reporte.DataDefinition
            myDef = Nothing
            .Text = "Auxulios"
            .ShowDialog()
        End With
L0:
        pg.f_blnError("")
    End Sub

    Public Sub New()
        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        SqlS.LlenarObjeto("nom_nomina_seccion", "nom_seccion", "ide_seccion", "ide_clase_nomina ='" & 1 & "'", "nom_seccion", cboSeccion, g_strConexion, -1)
    End Sub

    ''' <summary>
    ''' Every change of selection reloads the grid, including the change that
    ''' Llenar_Aporte_Parafiscal itself makes when no section is selected.
    ''' </summary>
    Private Sub cboSeccion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSeccion.SelectedIndexChanged
        Llenar_Aporte_Parafiscal()
    End Sub
End Class
