' Windows Forms screen that lists every row of nom_operador_planilla in a grid and lets the user
' add, edit or delete rows through the frmOperadorPlanillaIntegradaRegistro dialog. While the form
' is active it adds its own buttons to the parent toolbar mdinomina.tsBarra, and it disposes of
' them by name when it loses focus. Before each action, f_Permiso and f_ActBarraGeneral check the
' user's rights and update the toolbar. After each action, select permission is checked again and
' the form closes if it is gone. The global g_blnEditando tells the shared dialog whether it is
' inserting or updating.
Imports System.Windows.Forms
Public Class frmOperadorPlanillaIntegrada
    ''' <summary>
    ''' Set to True only at the end of Shown, so Activated skips its permission check on first
    ''' display, when Shown runs the same check.
    ''' </summary>
    Private m_blnMostrado As Boolean
    Private m_strSQL As String
    Private m_strReporte As String
    ''' <summary>
    ''' This one field is reused for every button that VisibleMenu creates. Click handlers are
    ''' attached with AddHandler, not through WithEvents.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    Private tsbSep As ToolStripSeparator

    ''' <summary>
    ''' Hides the form's own strip and removes its buttons from the shared parent toolbar, so
    ''' another child form can add its own.
    ''' </summary>
    Private Sub frm_Deactivate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ts.Visible = False
        VisibleMenu(False)

    End Sub

    Private Sub frm_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        ts.Visible = True
        VisibleMenu(True)

        If m_blnMostrado = True Then

            'permisos
            Dim p As clsPermiso
            p = f_Permiso("Seleccionar", Variables.OPERADOR_PLANILLA_INTEGRADA, g_strConexion, dgvOperador)
            p = f_ActBarraGeneral(p, ts, tsmRegistro, dgvOperador)
            If p.PermisoSelect = False Then
                Me.Close()
            End If
        End If

    End Sub

    ''' <summary>
    ''' True adds Nuevo, a separator, Modificar, Eliminar, a separator and Cerrar to the parent
    ''' toolbar, wired to the same handlers as the menu items. False disposes of items looked up by
    ''' Name.
    ''' </summary>
    Private Sub VisibleMenu(Optional Visible As Boolean = True)
        Dim ts As ToolStrip
        ts = mdinomina.tsBarra

        ' Resume Next lets each later step still run when one step raises, so a single failed
        ' lookup or dispose does not stop the rest.
        On Error Resume Next
        If Visible Then
            tsb = New ToolStripButton
            tsb.Name = "tsbNuevo"
            tsb.Text = "Nuevo"
            tsb.Image = My.Resources.Recursos.nuevo24
            AddHandler tsb.Click, AddressOf tsmNuevo_Click
            ts.Items.Add(tsb)

            tsmNuevo.Image = My.Resources.Recursos.nuevo24

            tsbSep = New ToolStripSeparator
            tsbSep.Name = "tsbSep1"
            ts.Items.Add(tsbSep)

            tsb = New ToolStripButton
            tsb.Name = "tsbModificar"
            tsb.Text = "Modificar"
            tsb.Image = My.Resources.Recursos.modificar24
            AddHandler tsb.Click, AddressOf tsmModificar_Click
            ts.Items.Add(tsb)

            tsmModificar.Image = My.Resources.Recursos.modificar24

            tsb = New ToolStripButton
            tsb.Name = "tsbEliminar"
            tsb.Text = "Eliminar"
            tsb.Image = My.Resources.Recursos.eliminar24
            AddHandler tsb.Click, AddressOf tsmEliminar_Click
            ts.Items.Add(tsb)
            tsmEliminar.Image = My.Resources.Recursos.eliminar24

            tsbSep = New ToolStripSeparator
            tsbSep.Name = "tsbSep2"
            ts.Items.Add(tsbSep)

            tsb = New ToolStripButton
            tsb.Name = "tsbCerrar"
            tsb.Text = "Cerrar"
            tsb.Image = My.Resources.Recursos.cerrar24
            AddHandler tsb.Click, AddressOf tsmCerrar_Click
            ts.Items.Add(tsb)

        Else
            ' Items are found by Name, so these strings must match the names given when the items
            ' were added.
            ts.Items("tsbNuevo").Dispose()
            ts.Items("tsbSep1").Dispose()
            ts.Items("tsbModificar").Dispose()
            ts.Items("tsbEliminar").Dispose()
            ts.Items("tsbSep2").Dispose()
            ts.Items("tsbBuscar").Dispose()
            ts.Items("tsbSep3").Dispose()
            ts.Items("tsbImprimir").Dispose()
            ts.Items("tsbSep4").Dispose()
            ts.Items("tsbCerrar").Dispose()
            ts.Items("tsbSep5").Dispose()

        End If
        ' Runs in both branches, whatever the value of Visible.
        tsmSalir.Image = My.Resources.Recursos.salir24

        ts = Nothing
    End Sub

    ''' <summary>
    ''' The key column is hidden and auto-generation is turned off before binding, so the grid shows
    ''' only its designer columns.
    ''' </summary>
    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.WindowState = FormWindowState.Normal
        With dgvOperador
            .Columns("ide_operador").Visible = False
            .AutoGenerateColumns = False

        End With

        Llenar_Operador_Planilla()

    End Sub

    ''' <summary>
    ''' The first permission check. If select is denied the form closes, and otherwise it is
    ''' maximized and marked as shown.
    ''' </summary>
    Private Sub frm_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim p As clsPermiso
        p = f_Permiso("Seleccionar", Variables.OPERADOR_PLANILLA_INTEGRADA, g_strConexion, dgvOperador)
        p = f_ActBarraGeneral(p, ts, tsmRegistro, dgvOperador)

        If p.PermisoSelect = False Then
            Me.Close()
        End If
        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True
    End Sub

    Private Sub frmOperadorPlanillaIntegrada_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ts.Visible = False
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' A reload happens only when the dialog returns OK. Select permission is checked again
    ''' afterwards because the dialog may have changed state.
    ''' </summary>
    Private Sub tsmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        'permisos
        Dim p As clsPermiso
        p = f_Permiso("Insertar", Variables.OPERADOR_PLANILLA_INTEGRADA, g_strConexion, dgvOperador)
        p = f_ActBarraGeneral(p, ts, tsmRegistro, dgvOperador)

        If p.PermisoInsert = True Then
            g_blnEditando = False

            If frmOperadorPlanillaIntegradaRegistro.ShowDialog() = DialogResult.OK Then
                Llenar_Operador_Planilla()
            End If

            'permisos
            p = f_Permiso("Seleccionar", Variables.OPERADOR_PLANILLA_INTEGRADA, g_strConexion, dgvOperador)
            p = f_ActBarraGeneral(p, ts, tsmRegistro, dgvOperador)
            If p.PermisoSelect = False Then
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads the selected row again from the database by ide_operador and copies its fields into
    ''' the dialog before opening it in edit mode.
    ''' </summary>
    Private Sub tsmModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        On Error GoTo error_Renamed
        Dim p As clsPermiso
        Dim dt As DataTable

        With frmOperadorPlanillaIntegradaRegistro
            p = f_Permiso("actualizar", Variables.OPERADOR_PLANILLA_INTEGRADA, g_strConexion, dgvOperador)
            p = f_ActBarraGeneral(p, ts, tsmRegistro, dgvOperador)

            If p.PermisoUpdate = False Then
                Exit Sub
            End If

            ' Single quotes in the key are doubled, so a value O'Hara becomes 'O''Hara' in the
            ' WHERE clause.
            dt = f_dtDataTable("SELECT * FROM nom_operador_planilla WHERE ide_operador ='" & Replace(Convert.ToString(dgvOperador.Rows(dgvOperador.CurrentRow.Index).Cells("ide_operador").Value), "'", "''") & "'", g_strConexion)

            ' When no row matches, the dialog still opens with whatever text its boxes held
            ' before.
            If dt.Rows.Count > 0 Then
                .txtCodigo.Text = dt.Rows(0).Item("cod_operador")
                .txtIdentificacion.Text = dt.Rows(0).Item("nit_operador")
                .txtEntidad.Text = dt.Rows(0).Item("nom_operador")
                .txtCodigoBanco.Text = dt.Rows(0).Item("cod_cuenta_banco")
                .txtCuentaBanco.Text = dt.Rows(0).Item("nom_cuenta_banco")
                ' The two niif columns go through f_strNulo, while the other columns are assigned
                ' directly.
                .txtCodigoBanconiif.Text = f_strNulo(dt.Rows(0).Item("cod_cuenta_banco_niif"))
                .txtCuentaBanconiif.Text = f_strNulo(dt.Rows(0).Item("nom_cuenta_banco_niif"))

            End If

            g_blnEditando = True

            If .ShowDialog() = DialogResult.OK Then
                Llenar_Operador_Planilla()
            End If
        End With

        ' This reload runs whatever the dialog returned, so an OK result refreshes the grid twice.
        Llenar_Operador_Planilla()

        'permisos
        p = f_Permiso("Seleccionar", Variables.OPERADOR_PLANILLA_INTEGRADA, g_strConexion, dgvOperador)
        p = f_ActBarraGeneral(p, ts, tsmRegistro, dgvOperador)
        If p.PermisoSelect = False Then
            Me.Close()
        End If
' There is no Exit Sub before this label, so normal completion also falls through and calls
' f_blnError.
error_Renamed:
        Dim StrMensaje As String
        StrMensaje = ""
        If f_blnError(StrMensaje) Then

        End If
    End Sub

    Private Sub tsmEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        On Error GoTo error_Renamed
        'bug 2098 se previene eliminar si no hay filas en el grid
        If dgvOperador.RowCount = 0 Then
            Exit Sub
        End If
        'permisos
        Dim p As clsPermiso
        p = f_Permiso("delete", Variables.OPERADOR_PLANILLA_INTEGRADA, g_strConexion, dgvOperador)
        p = f_ActBarraGeneral(p, ts, tsmRegistro, dgvOperador)
        If Not p.PermisoDelete Then Exit Sub

        ' DefaultButton2 makes No the default answer, so pressing Enter cancels the delete.
        If MsgBox("Desea eliminar el registro seleccionado.", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, g_strApp) = MsgBoxResult.No Then Exit Sub
        ' The transaction is held in the global g_Tran so the error path below can pass it to
        ' DeshacerTransaccion.
        g_Tran = cn.BeginTransaction

        f_intSQL("DELETE FROM nom_operador_planilla WHERE ide_operador ='" & Replace(Convert.ToString(dgvOperador.Rows(dgvOperador.CurrentRow.Index).Cells("ide_operador").Value), "'", "''") & "'", cn, g_Tran)
        g_Tran.Commit()
        ' Only the local grid row is removed; the table is not queried again.
        dgvOperador.Rows.RemoveAt(dgvOperador.CurrentRow.Index)

        'permisos
        p = f_Permiso("Seleccionar", Variables.OPERADOR_PLANILLA_INTEGRADA, g_strConexion, dgvOperador)
        p = f_ActBarraGeneral(p, ts, tsmRegistro, dgvOperador)
        If p.PermisoSelect = False Then
            Me.Close()
            ' The Exit Sub keeps a successful run from reaching the rollback code below.
            Exit Sub
        End If
error_Renamed:
        Dim StrMensaje As String
        StrMensaje = ""
        If f_blnError(StrMensaje) Then
            DeshacerTransaccion(g_Tran)
        End If
    End Sub

    ''' <summary>
    ''' Closes the MDI parent, which also closes this child form.
    ''' </summary>
    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        mdinomina.Close()
    End Sub

    ''' <summary>
    ''' Has no Handles clause and is reached only through the toolbar button added in VisibleMenu.
    ''' </summary>
    Private Sub tsmCerrar_Click(ByVal sender As Object, ByVal e As EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Loads the whole table into a DataSet table named "c" and binds the grid to that table
    ''' through DataMember.
    ''' </summary>
    Private Sub Llenar_Operador_Planilla()
        On Error GoTo error_Renamed
        m_strSQL = ""
        m_strSQL = "SELECT * FROM nom_operador_planilla"
        With Me.dgvOperador
            .DataSource = f_dsDataSet(m_strSQL, "c", cn, Nothing)
            .DataMember = "c"
        End With
' Reached on success as well, by fall-through, so f_blnError runs after every load.
error_Renamed:
        Dim StrMensaje As String
        StrMensaje = ""
        If f_blnError(StrMensaje) Then

        End If
    End Sub


End Class
