Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine
Public Class frmAporteCesantias
    ''' <summary>
    ''' Becomes True only at the end of frm_Shown, so frm_Activated repeats the select-permission
    ''' check only on activations after the first showing, which frm_Shown checks itself.
    ''' </summary>
    Private m_blnMostrado As Boolean
    Private m_strSQL, m_strReporte As String
    ''' <summary>
    ''' Reused for every button VisibleMenu creates, so after a build it refers to the last one
    ''' created; clicks are wired with AddHandler, not through WithEvents.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    Private tsbSep As ToolStripSeparator
    ''' <summary>
    ''' Hides the toolbar and removes the buttons VisibleMenu added when the form was activated, so
    ''' each activation starts from a toolbar without this form's buttons.
    ''' </summary>
    Private Sub frm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ts.Visible = False
        VisibleMenu(False)
    End Sub
    ''' <summary>
    ''' Shows the toolbar and builds this form's buttons again. It pairs with frm_Deactivate, which
    ''' removes them, so the buttons don't pile up across activations.
    ''' </summary>
    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ts.Visible = True
        VisibleMenu()
        If m_blnMostrado Then
            If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.APORTE_CESANTIAS, g_strConexion, dgvAporteCesantias), ts, tsmRegistro, dgvAporteCesantias).PermisoSelect Then Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Rebinds the grid to the rows for the current year g_intAño and the selected section. Any
    ''' error jumps to L0, and L0 is also reached by falling through, so f_blnError("") runs on
    ''' every call.
    ''' </summary>
    Private Sub Llenar_Aporte_Cesantias()
        On Error GoTo L0
        ' Picks the first section when none is selected; on an empty combo this assignment raises
        ' an error that On Error sends to L0.
        If cboSeccion.SelectedIndex = -1 Then cboSeccion.SelectedIndex = 0
        ' Clearing the source first makes the grid drop the previous bound table before the new
        ' query result is attached.
        dgvAporteCesantias.DataSource = Nothing
        With dgvAporteCesantias
            ' Both filters are compared as quoted text: the year and the value ItemData returns
            ' for the selected section.
            .DataSource = f_dsDataSet("SELECT * FROM nom_aporte_cesantias WHERE año_aporte_cesantias ='" & g_intAño & "' AND ide_seccion ='" & ItemData(cboSeccion) & "'", "nom_aporte_cesantias", cn, Nothing)
            ' Must match the table name passed to f_dsDataSet, because it selects that table
            ' inside the returned DataSet.
            .DataMember = "nom_aporte_cesantias"
            .Refresh()
        End With
        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.APORTE_CESANTIAS, g_strConexion, dgvAporteCesantias), ts, tsmRegistro, dgvAporteCesantias).PermisoSelect Then Me.Close()
L0:
        f_blnError("")
    End Sub
    ''' <summary>
    ''' With True it adds Nuevo, a separator, Modificar, Eliminar, a separator and Cerrar, wired to
    ''' the same handlers as the menu items. With False it disposes items by name; a name with no
    ''' matching item gives Nothing, and On Error Resume Next passes over the error.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        On Error Resume Next
        With ts
            If Visible Then
                tsb = New ToolStripButton
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = My.Resources.Recursos.nuevo24
                ' Each activation creates new button objects, so each new button gets one Click
                ' handler.
                AddHandler tsb.Click, AddressOf tsmNuevo_Click
                .Items.Add(tsb)
                ' Gives the menu item the same image as its toolbar button.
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
            ' Set in both branches, so the exit menu item always keeps its image.
            tsmSalir.Image = My.Resources.Recursos.salir24
        End With
    End Sub
    ''' <summary>
    ''' The hidden columns must already exist when the form loads. Turning off AutoGenerateColumns
    ''' keeps later rebinds of SELECT * from adding a column for every field.
    ''' </summary>
    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With dgvAporteCesantias
            .Columns("ide_aporte_cesantias").Visible = False
            .Columns("año_aporte_cesantias").Visible = False
            .AutoGenerateColumns = False
        End With
    End Sub
    ''' <summary>
    ''' The first permission check happens here; the flag is set last, so later activations repeat
    ''' the check.
    ''' </summary>
    Private Sub frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.APORTE_CESANTIAS, g_strConexion, dgvAporteCesantias), ts, tsmRegistro, dgvAporteCesantias).PermisoSelect Then Me.Close()
        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True
    End Sub
    ''' <summary>
    ''' Hides the toolbar and disposes the form, so any later use needs a new instance.
    ''' </summary>
    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ts.Visible = False
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Requires insert permission and clears the global editing flag before opening the
    ''' registration dialog. The grid is reloaded only when the dialog returns OK.
    ''' </summary>
    Private Sub tsmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        If f_ActBarraGeneral(f_Permiso("Insertar", Variables.APORTE_CESANTIAS, g_strConexion, dgvAporteCesantias), ts, tsmRegistro, dgvAporteCesantias).PermisoInsert Then
            g_blnEditando = False
            If frmAporteCesantiasRegistro.ShowDialog = Windows.Forms.DialogResult.OK Then Llenar_Aporte_Cesantias()
            If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.APORTE_CESANTIAS, g_strConexion, dgvAporteCesantias), ts, tsmRegistro, dgvAporteCesantias).PermisoSelect Then Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Requires update permission, reads the full record of the grid's current row, copies it into
    ''' the registration form's fields and opens that form in editing mode.
    ''' </summary>
    Private Sub tsmModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        On Error GoTo L0
        Dim l_dtDataTable As DataTable
        With frmAporteCesantiasRegistro
            If Not f_ActBarraGeneral(f_Permiso("actualizar", Variables.APORTE_CESANTIAS, g_strConexion, dgvAporteCesantias), ts, tsmRegistro, dgvAporteCesantias).PermisoUpdate Then Exit Sub
            ' With no current row, CurrentRow is Nothing and the error jumps to L0.
            l_dtDataTable = f_dtDataTable("SELECT * FROM nom_aporte_cesantias WHERE ide_aporte_cesantias ='" & dgvAporteCesantias("ide_aporte_cesantias", dgvAporteCesantias.CurrentRow.Index).Value & "'", g_strConexion)
            If l_dtDataTable.Rows.Count > 0 Then
                ' The stored section id is turned into its name through nom_nomina_seccion, and
                ' that name is then located in the dialog's combo.
                f_intEncontrarObjetoLista(.cboSeccion, f_strCampo("nom_nomina_seccion", "nom_seccion", "ide_seccion ='" & l_dtDataTable.Rows(0).Item("ide_seccion") & "'", g_strConexion))
                .txtFondoCesantias.Text = l_dtDataTable.Rows(0).Item("nom_aporte_cesantias")
                ' N0 rounds to whole numbers with group separators, and N4 below keeps four
                ' decimals. In an en-US culture, 1234567.6 shows as "1,234,568" and 0.125 as
                ' "0.1250".
                .txtValorFondoCesantias.Text = Format(f_Val(l_dtDataTable.Rows(0).Item("val_aporte_cesantias")), "N0")
                .txtPorcentajeFondoCesantias.Text = Format(f_Val(l_dtDataTable.Rows(0).Item("por_aporte_cesantias")), "N4")
                .cboClaseFondoCesantias.Text = l_dtDataTable.Rows(0).Item("cla_aporte_cesantias")
                .txtCodigoPresupuesto.Text = l_dtDataTable.Rows(0).Item("cod_cuenta_presupuesto")
                .txtCuentaPresupuesto.Text = l_dtDataTable.Rows(0).Item("nom_cuenta_presupuesto")
                .txtCodigoDebitoCausacion.Text = l_dtDataTable.Rows(0).Item("cod_cuenta_debito_causacion")
                .txtCuentaDebitoCausacion.Text = l_dtDataTable.Rows(0).Item("nom_cuenta_debito_causacion")
                .txtCodigoCreditoCausacion.Text = l_dtDataTable.Rows(0).Item("cod_cuenta_credito_causacion")
                .txtCuentaCreditoCausacion.Text = l_dtDataTable.Rows(0).Item("nom_cuenta_credito_causacion")
                .txtCodigoBancoPago.Text = l_dtDataTable.Rows(0).Item("cod_cuenta_banco_pago")
                .txtCuentaBancoPago.Text = l_dtDataTable.Rows(0).Item("nom_cuenta_banco_pago")
                .txtCodigoDebitoCausacionniif.Text = l_dtDataTable.Rows(0).Item("cod_cuenta_debito_causacion_niif")
                .txtCuentaDebitoCausacionniif.Text = l_dtDataTable.Rows(0).Item("nom_cuenta_debito_causacion_niif")
                .txtCodigoCreditoCausacionniif.Text = l_dtDataTable.Rows(0).Item("cod_cuenta_credito_causacion_niif")
                .txtCuentaCreditoCausacionniif.Text = l_dtDataTable.Rows(0).Item("nom_cuenta_credito_causacion_niif")
                .txtCodigoBancoPagoniif.Text = l_dtDataTable.Rows(0).Item("cod_cuenta_banco_pago_niif")
                .txtCuentaBancoPagoniif.Text = l_dtDataTable.Rows(0).Item("nom_cuenta_banco_pago_niif")
                .txtCodigo.Text = l_dtDataTable.Rows(0).Item("cod_tercero")
                .txtIdentificacion.Text = l_dtDataTable.Rows(0).Item("nit_tercero")
                .txtNombre.Text = l_dtDataTable.Rows(0).Item("nom_tercero")
                f_intEncontrarObjetoLista(.cboDepende, l_dtDataTable.Rows(0).Item("cod_depende"), 0)
                ' Keeps the record in its section while it is edited.
                .cboSeccion.Enabled = False
            End If
            g_blnEditando = True
            If .ShowDialog = Windows.Forms.DialogResult.OK Then Llenar_Aporte_Cesantias()
        End With
        ' Reloads the grid whatever the dialog returned, so it shows the table's current contents.
        Llenar_Aporte_Cesantias()
        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.APORTE_CESANTIAS, g_strConexion, dgvAporteCesantias), ts, tsmRegistro, dgvAporteCesantias).PermisoSelect Then Me.Close()
L0:
        f_blnError("")
    End Sub
    ''' <summary>
    ''' Needs at least one row, delete permission and a Yes answer; DefaultButton2 makes No the
    ''' default choice.
    ''' </summary>
    Private Sub tsmEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        On Error GoTo L0
        If dgvAporteCesantias.RowCount = 0 Then Exit Sub
        If Not f_ActBarraGeneral(f_Permiso("delete", Variables.APORTE_CESANTIAS, g_strConexion, dgvAporteCesantias), ts, tsmRegistro, dgvAporteCesantias).PermisoDelete Then Exit Sub
        If MsgBox("Desea eliminar el registro seleccionado.", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, g_strApp) = vbNo Then Exit Sub
        ' g_Tran is global, so the handler at L0 can pass it to DeshacerTransaccion when an error
        ' occurs before the commit.
        g_Tran = cn.BeginTransaction
        f_intSQL("DELETE FROM nom_aporte_cesantias WHERE ide_aporte_cesantias ='" & dgvAporteCesantias("ide_aporte_cesantias", dgvAporteCesantias.CurrentRow.Index).Value & "'", cn, g_Tran)
        g_Tran.Commit()
        ' Removes the deleted row from the grid and its bound table without running the query
        ' again.
        dgvAporteCesantias.Rows.RemoveAt(dgvAporteCesantias.CurrentRow.Index)
        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.APORTE_CESANTIAS, g_strConexion, dgvAporteCesantias), ts, tsmRegistro, dgvAporteCesantias).PermisoSelect Then Me.Close() : Exit Sub
L0:
        If f_blnError("") Then
            DeshacerTransaccion(g_Tran)
        End If
    End Sub
    ''' <summary>
    ''' Closes mdinomina rather than only this child form.
    ''' </summary>
    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        mdinomina.Close()
    End Sub
    ''' <summary>
    ''' Reached only through the handler VisibleMenu attaches to the Cerrar button.
    ''' </summary>
    Private Sub tsmCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
    ''' <summary>
    ''' Checks select permission, then loads APORTE_CESANTIAS.rpt from the Reportes folder under the
    ''' application directory, filters it with m_strReporte and shows it in a modal dialog.
    ''' </summary>
    Private Sub tsmImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.APORTE_CESANTIAS, g_strConexion, dgvAporteCesantias), ts, tsmRegistro, dgvAporteCesantias).PermisoSelect Then Me.Close() : Exit Sub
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
        f_blnError("")
    End Sub
    ''' <summary>
    ''' Fills cboSeccion from nom_nomina_seccion in the constructor, so the combo has its sections
    ''' before Load and Shown run.
    ''' </summary>
    Sub New()
        ' Llamada necesaria para el Diseñador.
        InitializeComponent()
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        LlenarObjeto("nom_nomina_seccion", "nom_seccion", "ide_seccion", "", "nom_seccion", cboSeccion, g_strConexion, True)
    End Sub
    ''' <summary>
    ''' Each change of section reloads the grid for that section.
    ''' </summary>
    Private Sub cboSeccion_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSeccion.SelectedIndexChanged
        Call Llenar_Aporte_Cesantias()
    End Sub
End Class
