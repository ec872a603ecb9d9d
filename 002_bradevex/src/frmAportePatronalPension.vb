' Lists the current year's employer pension contributions for one section in a grid and lets the
' user add, edit, delete or print them. Changing the section reloads the grid through
' Llenar_Aporte_Patronal. The new and edit actions open frmAportePatronalPensionRegistro as a
' dialog, with g_blnEditando set beforehand, and reload the grid when it returns OK. Every action
' first asks f_ActBarraGeneral for the matching permission, and it closes the form whenever select
' permission is denied. Toolbar buttons are built on Activated and disposed on Deactivate, so they
' exist only while the form is active.
Imports SySObjects.SqlFunciones
Imports CrystalDecisions.Shared
Public Class frmAportePatronalPension
    ''' <summary>
    ''' Set only at the end of frm_Shown, so frm_Activated skips its permission check on the first
    ''' activation, which comes before Shown runs that same check.
    ''' </summary>
    Private m_blnMostrado As Boolean 'Si el formulario ya se mostro
    Dim m_strSQL As String
    Dim m_strReporte As String
    ''' <summary>
    ''' Holds only the most recently created button; each button gets its Click handler through
    ''' AddHandler when it is built in VisibleMenu.
    ''' </summary>
    Private WithEvents tsb As System.Windows.Forms.ToolStripButton 'Barra de botones del Sistema
    Dim tsbSep As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Disposing the buttons here pairs with rebuilding them in frm_Activated, so repeated focus
    ''' changes do not stack duplicate buttons.
    ''' </summary>
    Private Sub frm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ts.Visible = False
        VisibleMenu(False)
    End Sub
    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ts.Visible = True
        VisibleMenu(True)
        If m_blnMostrado Then
            ' After the first display, select permission is checked again each time the form
            ' regains focus, and the form closes if it has been denied.
            If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.APORTE_PATRONAL, g_strConexion, dgvAportePatronal), ts, tsmRegistro, dgvAportePatronal).PermisoSelect = False Then
                Me.Close()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Rebinds the grid to the rows matching g_intAño and the selected section's ItemData. Errors
    ''' jump to L0, and the success path also falls through to f_blnError, so it is reached on every
    ''' call.
    ''' </summary>
    Private Sub Llenar_Aporte_Patronal()
        On Error GoTo L0
        ' Setting the index fires cboSeccion_SelectedIndexChanged, which runs this method once
        ' more before this call carries on. On an empty combo the assignment raises an error and
        ' control goes to L0.
        If cboSeccion.SelectedIndex = -1 Then cboSeccion.SelectedIndex = 0
        Dim dgv As DataGridView = dgvAportePatronal
        With dgv
            ' Clearing DataSource first makes the grid drop the previous result before the new
            ' data set is bound.
            .DataSource = Nothing
            .DataSource = f_dsDataSet("SELECT * FROM nom_aporte_patronal_pension WHERE año_patronal_pension ='" & g_intAño & "' AND ide_seccion ='" & ItemData(cboSeccion) & "'", "nom_aporte_patronal", cn, Nothing)
            ' DataMember must match the table name passed to f_dsDataSet one line above, or the
            ' grid binds to nothing.
            .DataMember = "nom_aporte_patronal"
            .Refresh()
        End With
        If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.APORTE_PATRONAL, g_strConexion, dgvAportePatronal), ts, tsmRegistro, dgvAportePatronal).PermisoSelect = False Then
            Me.Close()
        End If
L0:         'Inicia proceso de recuperación de errores
        f_blnError("")
    End Sub
    ''' <summary>
    ''' On Error Resume Next lets the removal branch carry on past any name that is not present in
    ''' the item collection. The names given when adding are the keys the Else branch disposes by.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        On Error Resume Next
        With ts
            If Visible Then
                tsb = New ToolStripButton
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = My.Resources.Recursos.nuevo24
                AddHandler tsb.Click, AddressOf tsmNuevo_Click
                .Items.Add(tsb)
                tsmNuevo.Image = My.Resources.Recursos.nuevo24
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep1"
                .Items.Add(tsbSep)
                'Modificar
                tsb = New ToolStripButton
                tsb.Name = "tsbModificar"
                tsb.Text = "Modificar"
                tsb.Image = My.Resources.Recursos.modificar24
                AddHandler tsb.Click, AddressOf tsmModificar_Click
                .Items.Add(tsb)
                tsmModificar.Image = My.Resources.Recursos.modificar24
                'Eliminar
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
                'Cerrar
                tsb = New ToolStripButton
                tsb.Name = "tsbCerrar"
                tsb.Text = "Cerrar"
                tsb.Image = My.Resources.Recursos.cerrar24
                AddHandler tsb.Click, AddressOf tsmCerrar_Click
                .Items.Add(tsb)
            Else
                ' Disposing removes each item from the strip, and its Click handler goes with it.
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
            ' Runs in both branches, so the exit menu image is set on every activation change.
            tsmSalir.Image = My.Resources.Recursos.salir24
        End With
    End Sub
    ''' <summary>
    ''' These columns come from the designer, since nothing is bound yet. With AutoGenerateColumns
    ''' False, bound data fills only columns whose DataPropertyName matches a query field, so the id
    ''' stays available but hidden.
    ''' </summary>
    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        With dgvAportePatronal
            .Columns("ide_patronal_pension").Visible = False
            .Columns("año_patronal_pension").Visible = False
            'Ajustar grilla al DataSource
            .AutoGenerateColumns = False
        End With
    End Sub
    ''' <summary>
    ''' The first select-permission check happens here. Closing still lets the following lines run
    ''' before the form goes away.
    ''' </summary>
    Private Sub frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.APORTE_PATRONAL, g_strConexion, dgvAportePatronal), ts, tsmRegistro, dgvAportePatronal).PermisoSelect = False Then
            Me.Close()
        End If
        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True
    End Sub
    ''' <summary>
    ''' Disposes the form so the next use of the default instance creates a fresh one.
    ''' </summary>
    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ts.Visible = False
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Clearing g_blnEditando before the dialog opens separates an insert from the edit path, which
    ''' sets it True.
    ''' </summary>
    Private Sub tsmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        If f_ActBarraGeneral(f_Permiso("Insertar", Variables.APORTE_PATRONAL, g_strConexion, dgvAportePatronal), ts, tsmRegistro, dgvAportePatronal).PermisoInsert = False Then Exit Sub
        g_blnEditando = False
        With frmAportePatronalPensionRegistro
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Llenar_Aporte_Patronal()
            End If
        End With
        If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.APORTE_PATRONAL, g_strConexion, dgvAportePatronal), ts, tsmRegistro, dgvAportePatronal).PermisoSelect = False Then
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Reads the selected row's id from the hidden column, loads the full record from the view and
    ''' copies it into the dialog. If no record comes back, the dialog opens with whatever values it
    ''' already held.
    ''' </summary>
    Private Sub tsmModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        On Error GoTo L0
        With frmAportePatronalPensionRegistro
            'Si tiene permiso para modificar
            If f_ActBarraGeneral(f_Permiso("actualizar", Variables.APORTE_PATRONAL, g_strConexion, dgvAportePatronal), ts, tsmRegistro, dgvAportePatronal).PermisoUpdate = False Then Exit Sub
            Dim dtAportePatronal As DataTable = f_dtDataTable("SELECT * FROM view_nom_aporte_patronal_pension WHERE ide_patronal_pension ='" & dgvAportePatronal("ide_patronal_pension", dgvAportePatronal.CurrentRow.Index).Value & "'", g_strConexion)
            Dim intIndice As Integer
            If dtAportePatronal.Rows.Count > 0 Then
                f_intEncontrarObjetoLista(.cboSeccion, dtAportePatronal.Rows(0)("nom_seccion"))
                .cboEntidad.Text = dtAportePatronal.Rows(0)("nom_tercero")
                ' N4 keeps four decimals, so 0.04 shows as 0.0400. N0 rounds to whole units with
                ' group separators, so 1234567 becomes 1,234,567 in an en-US style culture.
                .txtPorcentajeAporte.Text = Format(dtAportePatronal.Rows(0)("por_patronal_pension"), "N4")
                .txtValorAporte.Text = Format(dtAportePatronal.Rows(0)("val_patronal_pension"), "N0")
                .txtCodigoPresupuesto.Text = dtAportePatronal.Rows(0)("cod_cuenta_presupuesto")
                .txtCuentaPresupuesto.Text = dtAportePatronal.Rows(0)("nom_cuenta_presupuesto")
                .txtCodigoDebitoCausacion.Text = dtAportePatronal.Rows(0)("cod_cuenta_debito_causacion")
                .txtCuentaDebitoCausacion.Text = dtAportePatronal.Rows(0)("nom_cuenta_debito_causacion")
                .txtCodigoCreditoCausacion.Text = dtAportePatronal.Rows(0)("cod_cuenta_credito_causacion")
                .txtCuentaCreditoCausacion.Text = dtAportePatronal.Rows(0)("nom_cuenta_credito_causacion")
                .txtCodigoBancoPago.Text = dtAportePatronal.Rows(0)("cod_cuenta_banco_pago")
                .txtCuentaBancoPago.Text = dtAportePatronal.Rows(0)("nom_cuenta_banco_pago")
                ' Selects the first item whose ItemData equals cod_depende. If nothing matches,
                ' the current selection stays unchanged.
                For intIndice = 0 To .cboDepende.Items.Count - 1
                    If dtAportePatronal.Rows(0)("cod_depende") = ItemData(.cboDepende, intIndice) Then
                        .cboDepende.SelectedIndex = intIndice
                        Exit For
                    End If
                Next
                ' Entity and dependency are locked while editing, so only the remaining fields can
                ' change.
                .cboEntidad.Enabled = False
                .cboDepende.Enabled = False
            End If
            g_blnEditando = True
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Llenar_Aporte_Patronal()
            End If
            ' Reloads the grid once the dialog closes, whatever result it returned.
            Llenar_Aporte_Patronal()
        End With
        If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.APORTE_PATRONAL, g_strConexion, dgvAportePatronal), ts, tsmRegistro, dgvAportePatronal).PermisoSelect = False Then
            Me.Close()
        End If
L0:
        f_blnError("")
    End Sub
    ''' <summary>
    ''' Deletes the selected contribution after a permission check and a Yes/No prompt whose default
    ''' button is No.
    ''' </summary>
    Private Sub tsmEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        On Error GoTo L0
        If dgvAportePatronal.RowCount = 0 Then Exit Sub
        If f_ActBarraGeneral(f_Permiso("delete", Variables.APORTE_PATRONAL, g_strConexion, dgvAportePatronal), ts, tsmRegistro, dgvAportePatronal).PermisoDelete = False Then Exit Sub
        If MsgBox("Desea eliminar el registro seleccionado.", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, g_strApp) = MsgBoxResult.No Then Exit Sub
        ' The delete runs inside a transaction. If any step raises an error, f_blnError returns
        ' True at L0 and DeshacerTransaccion rolls g_Tran back.
        g_Tran = cn.BeginTransaction
        f_intSQL("DELETE FROM nom_aporte_patronal_pension WHERE ide_patronal_pension ='" & dgvAportePatronal("ide_patronal_pension", dgvAportePatronal.CurrentRow.Index).Value & "'", cn, g_Tran)
        g_Tran.Commit()
        ' Only the grid row is removed, with no reload, so the grid matches the table without
        ' another query.
        dgvAportePatronal.Rows.RemoveAt(dgvAportePatronal.CurrentRow.Index)
        If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.APORTE_PATRONAL, g_strConexion, dgvAportePatronal), ts, tsmRegistro, dgvAportePatronal).PermisoSelect = False Then
            Me.Close()
            Exit Sub
        End If
L0:     'Inicia proceso de recuperación de errores

        If f_blnError("") Then
            DeshacerTransaccion(g_Tran)
        End If
    End Sub
    ''' <summary>
    ''' Closes mdinomina rather than only this form.
    ''' </summary>
    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        mdinomina.Close()
    End Sub
    Private Sub tsmCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
    ''' <summary>
    ''' Loads APORTE_PATRONAL.rpt from the Reportes folder under the application directory. It
    ''' applies m_strReporte as the record selection formula and shows the result modally in
    ''' frmReporteNet.
    ''' </summary>
    Private Sub tsmImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.APORTE_PATRONAL, g_strConexion, dgvAportePatronal), ts, tsmRegistro, dgvAportePatronal).PermisoSelect = False Then
            Me.Close()
            Exit Sub
        End If
        On Error GoTo L0
        With frmReporteNet
            .g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\APORTE_PATRONAL.rpt")
            .g_Reporte.RecordSelectionFormula = m_strReporte
            Dim dd As CrystalDecisions.CrystalReports.Engine.DataDefinition = .g_Reporte.DataDefinition
            dd = Nothing
            .Text = "Auxulios"
            .ShowDialog()
        End With
L0:     'Inicia proceso de recuperación de errores
        f_blnError("")
    End Sub
    ''' <summary>
    ''' cboSeccion must be filled after InitializeComponent has created it. This fills it before
    ''' Load, so Llenar_Aporte_Patronal has sections to pick from.
    ''' </summary>
    Sub New()
        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        LlenarObjeto("nom_nomina_seccion", "nom_seccion", "ide_seccion", "", "nom_seccion", cboSeccion, g_strConexion, -1)
    End Sub
    ''' <summary>
    ''' Each change of section reloads the grid for that section and the current year.
    ''' </summary>
    Private Sub cboSeccion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSeccion.SelectedIndexChanged
        Llenar_Aporte_Patronal()
    End Sub
End Class
