' Lists the vacation contribution records (nom_aporte_vacaciones) for the current payroll year and
' the section chosen in cboSeccion, and runs insert, edit and delete through the shared dialog
' frmvacacionesregistro. A grid reload re-runs the query, and every action checks permissions with
' f_Permiso and f_ActBarraGeneral, closing the form when select rights are missing. While the form
' is active it adds its own buttons to the shared ts strip and removes them on deactivation. The
' edit flow also passes state through the global g_blnEditando, and the delete flow through
' g_Tran.
Imports System.Data
Imports CrystalDecisions.Shared
Public Class frmvacaciones
    ''' <summary>
    ''' Set True only at the end of frm_Shown, so frm_Activated skips its permission check on the
    ''' first activation, which Shown already covers.
    ''' </summary>
    Private m_blnMostrado As Boolean
    Private m_strSQL As String
    Private m_strReporte As String
    ''' <summary>
    ''' Reused for each button VisibleMenu creates; only the last one built stays referenced here,
    ''' and the buttons are later found by name, not through this field.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    Private tsbSep As ToolStripSeparator

    Private Sub frm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        ts.Visible = False
        VisibleMenu(False)
    End Sub

    ''' <summary>
    ''' Re-adding the buttons on each activation and removing them on deactivation keeps only the
    ''' active form's buttons on ts.
    ''' </summary>
    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ts.Visible = True
        VisibleMenu(True)
        If m_blnMostrado = True Then
            If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.APORTE_CESANTIAS, g_strConexion, Me.dgvAporteCesantias), ts, Me.tsmRegistro, Me.dgvAporteCesantias).PermisoSelect = False Then
                Me.Close()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Rebinds the grid from the database, so any insert, edit or section change shows up only
    ''' after this runs.
    ''' </summary>
    Private Sub Llenar_Aporte_Cesantias()
        On Error GoTo L0
        ' With no section chosen, the first entry is used so the query always has a section id.
        If Me.cboSeccion.SelectedIndex = -1 Then Me.cboSeccion.SelectedIndex = 0
        ' Clearing the source first makes the grid drop the old rows before the new DataSet is
        ' bound.
        Me.dgvAporteCesantias.DataSource = Nothing
        With Me.dgvAporteCesantias
            ' Rows are filtered by g_intAño and by the section id from ItemData, quoted through
            ' LiteralSql.
            .DataSource = f_dsDataSet("SELECT * FROM nom_aporte_vacaciones WHERE año_aporte_vacaciones ='" & g_intAño & "' AND ide_seccion =" & LiteralSql(ItemData(Me.cboSeccion)), "nom_aporte_vacaciones", cn, Nothing)
            .DataMember = "nom_aporte_vacaciones"
            .Refresh()
        End With
        If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.APORTE_CESANTIAS, g_strConexion, Me.dgvAporteCesantias), ts, Me.tsmRegistro, Me.dgvAporteCesantias).PermisoSelect = False Then
            Me.Close()
        End If
' Control reaches L0 both after an error and at the normal end, so f_blnError runs every time.
L0:
        f_blnError("")
    End Sub
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        ' Resume Next lets each removal below go on even when a named item is not on the strip.
        On Error Resume Next
        With ts
            If Visible Then
                ' Each button uses the same Click handler as its menu item, so the toolbar and the
                ' menu follow one code path.
                tsb = New ToolStripButton : tsb.Name = "tsbNuevo" : tsb.Text = "Nuevo" : tsb.Image = My.Resources.Recursos.nuevo24 : AddHandler tsb.Click, AddressOf tsmNuevo_Click : .Items.Add(tsb) : Me.tsmNuevo.Image = My.Resources.Recursos.nuevo24
                tsbSep = New ToolStripSeparator() : tsbSep.Name = "tsbSep1" : .Items.Add(tsbSep)
                tsb = New ToolStripButton : tsb.Name = "tsbModificar" : tsb.Text = "Modificar" : tsb.Image = My.Resources.Recursos.modificar24 : AddHandler tsb.Click, AddressOf tsmModificar_Click : .Items.Add(tsb) : Me.tsmModificar.Image = My.Resources.Recursos.modificar24
                tsb = New ToolStripButton : tsb.Name = "tsbEliminar" : tsb.Text = "Eliminar" : tsb.Image = My.Resources.Recursos.eliminar24 : AddHandler tsb.Click, AddressOf tsmEliminar_Click : .Items.Add(tsb) : Me.tsmEliminar.Image = My.Resources.Recursos.eliminar24
                tsbSep = New ToolStripSeparator() : tsbSep.Name = "tsbSep4" : .Items.Add(tsbSep)
                tsb = New ToolStripButton : tsb.Name = "tsbCerrar" : tsb.Text = "Cerrar" : tsb.Image = My.Resources.Recursos.cerrar24 : AddHandler tsb.Click, AddressOf tsmCerrar_Click : .Items.Add(tsb)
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
            Me.tsmSalir.Image = My.Resources.Recursos.salir24
        End With
    End Sub
    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        With Me.dgvAporteCesantias
            ' The hidden id column is still bound; modify and delete read the record key from it.
            .Columns("ide_aporte_primaservicios").Visible = False
            .Columns("año_aporte_primaservicios").Visible = False
            ' With auto-generation off, rebinding does not add a column for every table field.
            .AutoGenerateColumns = False
        End With
    End Sub
    Private Sub frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.APORTE_CESANTIAS, g_strConexion, Me.dgvAporteCesantias), ts, Me.tsmRegistro, Me.dgvAporteCesantias).PermisoSelect = False Then
            Me.Close()
        End If
        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True
    End Sub
    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ts.Visible = False
        Me.Dispose()
    End Sub
    Private Sub tsmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        If f_ActBarraGeneral(f_Permiso("Insertar", Variables.APORTE_CESANTIAS, g_strConexion, Me.dgvAporteCesantias), ts, Me.tsmRegistro, Me.dgvAporteCesantias).PermisoInsert Then
            g_blnEditando = False
            ' g_blnEditando is False for this insert flow, while tsmModificar_Click sets it True
            ' before opening the same dialog.
            If frmvacacionesregistro.ShowDialog = DialogResult.OK Then
                Call Llenar_Aporte_Cesantias()
            End If
            If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.APORTE_CESANTIAS, g_strConexion, Me.dgvAporteCesantias), ts, Me.tsmRegistro, Me.dgvAporteCesantias).PermisoSelect = False Then
                Me.Close()
            End If
        End If
    End Sub
    Private Sub tsmModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        On Error GoTo L0
        Dim dtAporte As DataTable
        With frmvacacionesregistro
            If f_ActBarraGeneral(f_Permiso("actualizar", Variables.APORTE_CESANTIAS, g_strConexion, Me.dgvAporteCesantias), ts, Me.tsmRegistro, Me.dgvAporteCesantias).PermisoUpdate = False Then
                Exit Sub
            End If
            ' The key comes from the current row; with an empty grid CurrentRow is Nothing and the
            ' error jumps to L0.
            dtAporte = f_dtDataTable("SELECT * FROM nom_aporte_vacaciones WHERE ide_aporte_vacaciones =" & LiteralSql(Me.dgvAporteCesantias.Item("ide_aporte_primaservicios", Me.dgvAporteCesantias.CurrentRow.Index).Value), g_strConexion)
            If dtAporte.Rows.Count > 0 Then
                ' The section name is looked up from its id so the dialog's combo can be matched
                ' by its displayed text.
                f_intEncontrarObjetoLista(.cboSeccion, f_strCampo("nom_nomina_seccion", "nom_seccion", "ide_seccion =" & LiteralSql(dtAporte.Rows(0)("ide_seccion")), g_strConexion))
                .txtFondoCesantias.Text = dtAporte.Rows(0)("nom_aporte_vacaciones")
                ' N0 rounds to whole units with group separators, so 1500000.4 shows as 1,500,000
                ' in a culture using commas; N4 keeps four decimals, so 0.08 shows as 0.0800.
                .txtValorFondoCesantias.Text = Format(f_Val(dtAporte.Rows(0)("val_aporte_vacaciones")), "N0")
                .txtPorcentajeFondoCesantias.Text = Format(f_Val(dtAporte.Rows(0)("por_aporte_vacaciones")), "N4")
                .cboClaseFondoCesantias.Text = dtAporte.Rows(0)("cla_aporte_vacaciones")
                .txtCodigoPresupuesto.Text = dtAporte.Rows(0)("cod_cuenta_presupuesto")
                .txtCuentaPresupuesto.Text = dtAporte.Rows(0)("nom_cuenta_presupuesto")
                .txtCodigoDebitoCausacion.Text = dtAporte.Rows(0)("cod_cuenta_debito_causacion")
                .txtCuentaDebitoCausacion.Text = dtAporte.Rows(0)("nom_cuenta_debito_causacion")
                .txtCodigoCreditoCausacion.Text = dtAporte.Rows(0)("cod_cuenta_credito_causacion")
                .txtCuentaCreditoCausacion.Text = dtAporte.Rows(0)("nom_cuenta_credito_causacion")
                .txtCodigoBancoPago.Text = dtAporte.Rows(0)("cod_cuenta_banco_pago")
                .txtCuentaBancoPago.Text = dtAporte.Rows(0)("nom_cuenta_banco_pago")
                .txtCodigo.Text = dtAporte.Rows(0)("cod_tercero")
                .txtIdentificacion.Text = dtAporte.Rows(0)("nit_tercero")
                .txtNombre.Text = dtAporte.Rows(0)("nom_tercero")
                f_intEncontrarObjetoLista(.cboDepende, dtAporte.Rows(0)("cod_depende"), 0)
                ' Locking the section keeps an edited record in the section it was filed under.
                .cboSeccion.Enabled = False
            End If
            g_blnEditando = True
            If .ShowDialog = DialogResult.OK Then
                Call Llenar_Aporte_Cesantias()
            End If
        End With
        ' The grid is reloaded after the dialog whatever its result, so on OK the query runs
        ' twice.
        Call Llenar_Aporte_Cesantias()
        If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.APORTE_CESANTIAS, g_strConexion, Me.dgvAporteCesantias), ts, Me.tsmRegistro, Me.dgvAporteCesantias).PermisoSelect = False Then
            Me.Close()
        End If
L0:
        f_blnError("")
    End Sub
    Private Sub tsmEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        On Error GoTo L0

        ' Without rows there is no current row to read a key from.
        If Me.dgvAporteCesantias.RowCount = 0 Then Exit Sub
        ' OrElse skips the confirmation when delete permission is missing; DefaultButton2 makes No
        ' the default answer.
        If f_ActBarraGeneral(f_Permiso("delete", Variables.APORTE_CESANTIAS, g_strConexion, Me.dgvAporteCesantias), ts, Me.tsmRegistro, Me.dgvAporteCesantias).PermisoDelete = False OrElse MsgBox("Desea eliminar el registro seleccionado.", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, g_strApp) = MsgBoxResult.No Then Exit Sub
        g_Tran = cn.BeginTransaction
        f_intSQL("DELETE FROM nom_aporte_vacaciones WHERE ide_aporte_vacaciones =" & LiteralSql(dgvAporteCesantias.Item("ide_aporte_primaservicios", dgvAporteCesantias.CurrentRow.Index).Value), cn, g_Tran)
        g_Tran.Commit()
        ' After the commit the row is taken off the grid directly rather than by running the query
        ' again.
        Me.dgvAporteCesantias.Rows.RemoveAt(Me.dgvAporteCesantias.CurrentRow.Index)

        If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.APORTE_CESANTIAS, g_strConexion, Me.dgvAporteCesantias), ts, Me.tsmRegistro, Me.dgvAporteCesantias).PermisoSelect = False Then
            Me.Close()
            Exit Sub
        End If
' The normal path also falls into L0 after the commit; DeshacerTransaccion runs only when
' f_blnError returns True.
L0:
        If f_blnError("") Then
            DeshacerTransaccion(g_Tran)
        End If
    End Sub

    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        ' Closes mdinomina rather than this form.
        mdinomina.Close()
    End Sub
    ''' <summary>
    ''' Has no Handles clause; the toolbar button VisibleMenu creates is wired to it with
    ''' AddHandler.
    ''' </summary>
    Private Sub tsmCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
    Private Sub tsmImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.APORTE_CESANTIAS, g_strConexion, Me.dgvAporteCesantias), ts, Me.tsmRegistro, Me.dgvAporteCesantias).PermisoSelect = False Then
            Me.Close()
        Else
            On Error GoTo L0
            With frmReporteNet
                ' The report file is read from the Reportes folder under the application's
                ' directory, and m_strReporte becomes its record selection formula.
                .g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\APORTE_CESANTIAS.rpt")
                .g_Reporte.RecordSelectionFormula = m_strReporte
                Dim Report As CrystalDecisions.CrystalReports.Engine.DataDefinition
                Report = .g_Reporte.DataDefinition
                .Text = "Aporte Cesantías"
                .ShowDialog()
            End With
L0:
            f_blnError("")
        End If
    End Sub
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        LlenarObjeto("nom_nomina_seccion", "nom_seccion", "ide_seccion", "", "nom_seccion", Me.cboSeccion, g_strConexion, -1)
    End Sub

    Private Sub cboSeccion_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSeccion.SelectedIndexChanged
        ' Every change of section reloads the grid for that section and year.
        Call Llenar_Aporte_Cesantias()
    End Sub

    ''' <summary>
    ''' Turns any value into a quoted SQL string literal and doubles embedded quotes: 5 gives '5',
    ''' and a'b gives 'a''b'.
    ''' </summary>
    Private Shared Function LiteralSql(ByVal valor As Object) As String
        Return "'" & Convert.ToString(valor).Replace("'", "''") & "'"
    End Function
End Class
