' Lists the current year's bonus records (nom_bonificacion) in a grid and lets the user add, edit
' and delete them through the frmBonificacionRegistro dialog. Each action first asks f_Permiso for
' the matching right, passes the result to f_ActBarraGeneral, and exits or closes the form when
' that right is denied. Llenar_Bonificacion reloads the grid on load and after the dialog closes.
' Toolbar buttons are created when the form activates and disposed when it deactivates, so ts
' holds this form's buttons only while it is active.
Imports SySObjects.SQL
Imports bradevex.funciones

Public Class frmBonificacion
    ''' <summary>
    ''' Set only at the end of frm_Shown, so frm_Activated skips its permission check until Shown
    ''' has run its own first check.
    ''' </summary>
    Private m_blnMostrado As Boolean
    Private m_strSQL As String
    Private m_strReporte As String
    ''' <summary>
    ''' Reused for every button VisibleMenu creates, so it ends up referring to the last one; clicks
    ''' are wired with AddHandler, not Handles.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    Private tsbSep As ToolStripSeparator

    ''' <summary>
    ''' Removing the buttons here keeps them from piling up, because VisibleMenu(True) builds a
    ''' fresh set on every activation.
    ''' </summary>
    Private Sub frm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ts.Visible = False
        VisibleMenu(False)
    End Sub

    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ts.Visible = True
        VisibleMenu(True)
        ' Rechecks the select right each time the user comes back to this form after it was first
        ' shown.
        If m_blnMostrado Then
            If Not f_ActBarraGeneral( _
                f_Permiso("Seleccionar", Variables.BONIFICACION, g_strConexion, Me.dgvBonificacion), ts, tsmRegistro, Me.dgvBonificacion).PermisoSelect Then _
                Me.Close()
        End If
    End Sub

    Private Sub Llenar_Bonificacion()
        On Error GoTo L0
        With Me.dgvBonificacion
            ' The year comes from the global g_intAño and is concatenated as quoted text; the
            ' table name given here must match the DataMember set on the next line.
            .DataSource = f_dsDataSet("SELECT * FROM nom_bonificacion WHERE año_bonificacion ='" & g_intAño & "'", "nom_bonificacion", cn, Nothing)
            .DataMember = "nom_bonificacion"
            .Refresh()
        End With
' Reached both on error and on normal completion, so f_blnError("") runs every time.
L0:
        f_blnError("")
    End Sub

    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        ' Lets each Dispose in the Else branch pass silently when no toolbar item has that name.
        On Error Resume Next
        With ts
            If Visible Then
                ' The Name set on each button is the key the Else branch uses to dispose it, and
                ' its Click goes to the same handler as the matching menu item.
                tsb = New ToolStripButton
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = My.Resources.Recursos.nuevo24
                AddHandler tsb.Click, AddressOf tsmNuevo_Click
                .Items.Add(tsb)

                ' Menu items get the same images as their toolbar buttons.
                tsmNuevo.Image = My.Resources.Recursos.nuevo24


                'Separador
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

                'Separador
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
                ' Disposing each item by name removes the buttons and separators added in the
                ' Visible branch.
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
            ' Runs in both branches, so the Salir menu image is set on every activation and
            ' deactivation.
            tsmSalir.Image = My.Resources.Recursos.salir24
        End With
    End Sub

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The columns are reached by name before any data is bound, so they must already exist on
        ' the grid; turning off AutoGenerateColumns keeps binding from adding the table's other
        ' columns.
        With Me.dgvBonificacion
            .Columns("ide_bonificacion").Visible = False
            .Columns("año_bonificacion").Visible = False
            .AutoGenerateColumns = False
        End With
        Call Llenar_Bonificacion()
    End Sub

    ''' <summary>
    ''' If the select right is missing, the form closes at once; otherwise it maximizes and sets
    ''' m_blnMostrado.
    ''' </summary>
    Private Sub frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If Not f_ActBarraGeneral( _
            f_Permiso("Seleccionar", Variables.BONIFICACION, g_strConexion, Me.dgvBonificacion), ts, tsmRegistro, Me.dgvBonificacion).PermisoSelect Then _
             Me.Close()
        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True
    End Sub

    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ts.Visible = False
        ' The form is disposed on close, so the next use of the form gets a new instance.
        Me.Dispose()
    End Sub

    Private Sub tsmNuevo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        If Not f_ActBarraGeneral( _
            f_Permiso("Insertar", Variables.BONIFICACION, g_strConexion, Me.dgvBonificacion), ts, tsmRegistro, Me.dgvBonificacion).PermisoInsert Then Exit Sub
        ' The global flag is cleared before the dialog opens; tsmModificar_Click sets it True
        ' instead.
        g_blnEditando = False
        With frmBonificacionRegistro
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Call Llenar_Bonificacion()
            End If
        End With
        ' Rechecks the select right after the dialog, which also updates the toolbar state through
        ' f_ActBarraGeneral.
        If Not f_ActBarraGeneral( _
             f_Permiso("Seleccionar", Variables.BONIFICACION, g_strConexion, Me.dgvBonificacion), ts, tsmRegistro, Me.dgvBonificacion).PermisoSelect Then _
          Me.Close()
    End Sub

    Private Sub tsmModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        On Error GoTo L0
        Dim dt As DataTable
        With frmBonificacionRegistro
            If Not f_ActBarraGeneral( _
               f_Permiso("actualizar", Variables.BONIFICACION, g_strConexion, Me.dgvBonificacion), ts, tsmRegistro, Me.dgvBonificacion).PermisoUpdate Then Exit Sub

            ' Uses ide_bonificacion from the current grid row; with no current row, CurrentRow is
            ' Nothing and the error jumps to L0.
            dt = f_dtDataTable("SELECT * FROM nom_bonificacion WHERE ide_bonificacion ='" & Me.dgvBonificacion.Item("ide_bonificacion", Me.dgvBonificacion.CurrentRow.Index).Value & "'", g_strConexion)
            If dt.Rows.Count > 0 Then
                .txtNombreBonificacion.Text = dt.Rows(0).Item("nom_bonificacion")
                ' N0 shows no decimals and N4 shows four: a percentage of 0.125 appears as 0.1250,
                ' with separators that follow the current culture.
                .txtValorBonificacion.Text = Format(f_Val(dt.Rows(0).Item("val_bonificacion")), "N0")
                .txtPorcentajeBonificacion.Text = Format(f_Val(dt.Rows(0).Item("por_bonificacion")), "N4")
                .txtSalarioDesde.Text = Format(f_Val(dt.Rows(0).Item("sal_desde")), "N0")
                .txtSalarioHasta.Text = Format(f_Val(dt.Rows(0).Item("sal_hasta")), "N0")
                .txtCodigoPresupuesto.Text = dt.Rows(0).Item("cod_cuenta_presupuesto")
                .txtCuentaPresupuesto.Text = dt.Rows(0).Item("nom_cuenta_presupuesto")
                .txtCodigoDebitoCausacion.Text = dt.Rows(0).Item("cod_cuenta_debito_causacion")
                .txtCuentaDebitoCausacion.Text = dt.Rows(0).Item("nom_cuenta_debito_causacion")
                .txtCodigoCreditoCausacion.Text = dt.Rows(0).Item("cod_cuenta_credito_causacion")
                .txtCuentaCreditoCausacion.Text = dt.Rows(0).Item("nom_cuenta_credito_causacion")
                ' Selects the item in cboDepende that matches cod_depende.
                f_intEncontrarObjetoLista(.cboDepende, dt.Rows(0).Item("cod_depende"), 0)
            End If
            g_blnEditando = True
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Call Llenar_Bonificacion()
            End If
        End With
        ' Reloads the grid whether or not the dialog returned OK, so after OK it loads twice.
        Call Llenar_Bonificacion()
        If Not f_ActBarraGeneral( _
            f_Permiso("Seleccionar", Variables.BONIFICACION, g_strConexion, Me.dgvBonificacion), ts, tsmRegistro, Me.dgvBonificacion).PermisoSelect Then _
             Me.Close()
' Normal flow also falls through to here.
L0:
        f_blnError("")
    End Sub

    Private Sub tsmEliminar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        On Error GoTo L0
        ' With an empty grid there is no row to delete, so it exits before the permission check.
        If Me.dgvBonificacion.RowCount = 0 Then Exit Sub
        If Not f_ActBarraGeneral( _
            f_Permiso("delete", Variables.BONIFICACION, g_strConexion, Me.dgvBonificacion), ts, tsmRegistro, Me.dgvBonificacion).PermisoDelete Then Exit Sub
        ' DefaultButton2 makes No the default answer, so pressing Enter cancels the delete.
        If MsgBox("Desea eliminar el registro seleccionado.", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, g_strApp) = MsgBoxResult.No Then Exit Sub
        ' The delete runs in a transaction on cn and is committed before the grid row is removed,
        ' so a failed delete leaves the grid unchanged.
        g_Tran = cn.BeginTransaction
        Call f_intSQL("DELETE FROM nom_bonificacion WHERE ide_bonificacion ='" & Me.dgvBonificacion.Item("ide_bonificacion", Me.dgvBonificacion.CurrentRow.Index).Value & "'", cn, g_Tran)
        g_Tran.Commit()
        ' Removes the row locally instead of calling Llenar_Bonificacion.
        Me.dgvBonificacion.Rows.RemoveAt(dgvBonificacion.CurrentRow.Index)
        If Not f_ActBarraGeneral( _
             f_Permiso("Seleccionar", Variables.BONIFICACION, g_strConexion, Me.dgvBonificacion), ts, tsmRegistro, Me.dgvBonificacion).PermisoSelect Then _
           Me.Close() : Exit Sub

L0:
        ' DeshacerTransaccion receives g_Tran only when f_blnError reports an error.
        If f_blnError("") Then DeshacerTransaccion(g_Tran)
    End Sub

    Private Sub tsmSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        ' Salir closes mdinomina, not just this form.
        mdinomina.Close()
    End Sub

    ''' <summary>
    ''' Wired to the Cerrar button by AddHandler in VisibleMenu.
    ''' </summary>
    Private Sub tsmCerrar_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Checks the select right first, then loads BONIFICACION.rpt from the Reportes folder under
    ''' the program's directory and shows it modally in frmReporteNet, filtered by m_strReporte.
    ''' </summary>
    Private Sub tsmImprimir_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not _
             f_ActBarraGeneral( _
                f_Permiso("Seleccionar", Variables.BONIFICACION, g_strConexion, Me.dgvBonificacion), ts, tsmRegistro, Me.dgvBonificacion).PermisoSelect Then _
             Me.Close() : Exit Sub
        On Error GoTo L0
        With frmReporteNet
            .g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\BONIFICACION.rpt")
            .g_Reporte.RecordSelectionFormula = m_strReporte
            With .g_Reporte.DataDefinition
            End With
            .Text = "Auxulios"
            .ShowDialog()
        End With
L0:
        f_blnError("")
    End Sub
End Class
