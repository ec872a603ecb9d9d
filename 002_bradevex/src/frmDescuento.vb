' Lists the rows of nom_descuento for the year in g_intAño in dgvDescuento, and lets the user add,
' edit or delete them through the menu items or the buttons this form puts on the toolstrip ts.
' Adding and editing go through the dialog frmDescuentoRegistro, with g_blnEditando telling it
' which mode applies. After each dialog the grid is reloaded. Shown, Activated and each action ask
' SqlS.f_ActBarraGeneral for the permissions, and the form closes when select permission is
' denied. Activating the form builds its toolstrip buttons and deactivating it disposes them
' again.
Imports FirebirdSql.Data.FirebirdClient
Imports System.Windows.Forms

Public Class frmDescuento

    ''' <summary>
    ''' Set at the end of frm_Shown. Until then frm_Activated skips its permission check, because
    ''' Shown makes that check itself on first display.
    ''' </summary>
    Private m_blnMostrado As Boolean
    Private m_strSQL As String
    ''' <summary>
    ''' Passed to the report as its record selection formula when printing.
    ''' </summary>
    Private m_strReporte As String
    ''' <summary>
    ''' Reused for each button as it is created, so after VisibleMenu it refers only to the last
    ''' one. Clicks are wired with AddHandler rather than through WithEvents.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton '_BARRA
    Private tsbSep As ToolStripSeparator '_BARRA

    ''' <summary>
    ''' Hides ts and removes this form's buttons from it, so they don't stay on ts while another
    ''' form is active.
    ''' </summary>
    Private Sub frm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        ts.Visible = False
        VisibleMenu(False)
    End Sub

    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ts.Visible = True
        VisibleMenu()
        If m_blnMostrado = True Then
            ' Runs on every reactivation after the first display, so a permission that is no
            ' longer granted closes the form when the user comes back to it.
            If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.DESCUENTO, g_strConexion, dgvDescuento), ts, tsmRegistro, dgvDescuento).PermisoSelect = False Then Me.Close()
        End If
    End Sub

    Private Sub Llenar_Descuento()
        On Error GoTo L0
        With dgvDescuento

            ' The year is concatenated into a quoted literal. The dataset table is named
            ' nom_descuento, and DataMember must match that name.
            .DataSource = SqlS.f_dsDataSet("SELECT * FROM nom_descuento WHERE año_descuento ='" & g_intAño & "'", "nom_descuento", cn, Nothing)
            .DataMember = "nom_descuento"

            .Refresh()
        End With
' Normal execution also falls through to this label, so pg.f_blnError runs after every fill, not
' only after a failure.
L0:
        pg.f_blnError()
    End Sub
    
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        ' The first branch disposes several names that the Else branch never adds. Items(name)
        ' returns Nothing for those, and Resume Next lets the remaining disposals go on.
        On Error Resume Next
        With ts
            If Visible = False Then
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
            Else

                ' Buttons are created anew on each activation because deactivation disposes them.
                ' Each one calls the same handler as the matching menu item.
                tsb = New System.Windows.Forms.ToolStripButton
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = My.Resources.Recursos.nuevo24  'Imagen
                AddHandler tsb.Click, AddressOf tsmNuevo_Click
                .Items.Add(tsb)
                tsmNuevo.Image = My.Resources.Recursos.nuevo24
                'Separador_________________________________________________________
                tsbSep = New System.Windows.Forms.ToolStripSeparator
                tsbSep.Name = "tsbSep1"
                .Items.Add(tsbSep)
                'Modificar_________________________________________________________
                tsb = New System.Windows.Forms.ToolStripButton
                tsb.Name = "tsbModificar"
                tsb.Text = "Modificar"
                tsb.Image = My.Resources.Recursos.modificar24  'Imagen
                AddHandler tsb.Click, AddressOf tsmModificar_Click
                .Items.Add(tsb)
                tsmModificar.Image = My.Resources.Recursos.modificar24
                'Eliminar__________________________________________________________
                tsb = New System.Windows.Forms.ToolStripButton
                tsb.Name = "tsbEliminar"
                tsb.Text = "Eliminar"
                tsb.Image = My.Resources.Recursos.eliminar24  'Imagen
                AddHandler tsb.Click, AddressOf tsmEliminar_Click
                .Items.Add(tsb)
                tsmEliminar.Image = My.Resources.Recursos.eliminar24

                
                'Separador_________________________________________________________
                tsbSep = New System.Windows.Forms.ToolStripSeparator
                tsbSep.Name = "tsbSep4"
                .Items.Add(tsbSep)
                'Cerrar____________________________________________________________
                tsb = New System.Windows.Forms.ToolStripButton
                tsb.Name = "tsbCerrar"
                tsb.Text = "Cerrar"
                tsb.Image = My.Resources.Recursos.cerrar24  'Imagen
                AddHandler tsb.Click, AddressOf tsmCerrar_Click
                .Items.Add(tsb)
            End If
        End With
        ' Runs in both branches, so tsmSalir gets its image whether the buttons were added or
        ' removed.
        tsmSalir.Image = My.Resources.Recursos.salir24
    End Sub

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With dgvDescuento
            ' The columns are looked up by name before any data is bound, so they must already
            ' exist in the designer.
            .Columns("ide_descuento").Visible = False
            .Columns("año_descuento").Visible = False
            .AutoGenerateColumns = False
        End With

        Llenar_Descuento()
    End Sub

    Private Sub frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Performs the first permission check, then maximizes the form and sets m_blnMostrado so
        ' that later activations check again.
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.DESCUENTO, g_strConexion, dgvDescuento), ts, tsmRegistro, dgvDescuento).PermisoSelect = False Then Me.Close()
        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True
    End Sub

    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ts.Visible = False
        Me.Dispose()
    End Sub

    Private Sub tsmNuevo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Insertar", Variables.DESCUENTO, g_strConexion, dgvDescuento), ts, tsmRegistro, dgvDescuento).PermisoInsert = False Then Exit Sub
        ' Set before ShowDialog so that frmDescuentoRegistro can tell a new record from an edit.
        ' Modificar sets it to True.
        g_blnEditando = False
        If frmDescuentoRegistro.ShowDialog = Windows.Forms.DialogResult.OK Then
            Llenar_Descuento()
        End If

        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.DESCUENTO, g_strConexion, dgvDescuento), ts, tsmRegistro, dgvDescuento).PermisoSelect = False Then Me.Close()
    End Sub

    Private Sub tsmModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        On Error GoTo L0
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("actualizar", Variables.DESCUENTO, g_strConexion, dgvDescuento), ts, tsmRegistro, dgvDescuento).PermisoUpdate = False Then Exit Sub

        ' The key of the current row is turned into a string with & "" and its quotes are doubled,
        ' so a key O'1 becomes 'O''1'. An empty grid leaves CurrentRow as Nothing, which raises an
        ' error and jumps to L0.
        Dim dtDescuento As DataTable = SqlS.f_dtDataTable("SELECT * FROM nom_descuento WHERE ide_descuento ='" & Replace(dgvDescuento.Item("ide_descuento", dgvDescuento.CurrentRow.Index).Value & "", "'", "''") & "'", g_strConexion)
        If dtDescuento.Rows.Count > 0 Then

            With frmDescuentoRegistro
                ' Copies the stored values into the default instance of the dialog before it is
                ' shown. If no row matches, the dialog keeps whatever text it had.
                .txtNombreDescuento.Text = dtDescuento.Rows(0).Item("nom_descuento")
                .txtCodigoContable.Text = dtDescuento.Rows(0).Item("cod_cuenta_egreso")
                .txtCuentaContable.Text = dtDescuento.Rows(0).Item("nom_cuenta_egreso")
            End With

        End If

        g_blnEditando = True

        If frmDescuentoRegistro.ShowDialog = Windows.Forms.DialogResult.OK Then
            Llenar_Descuento()
        End If

        ' Reloads the grid whatever the dialog returned, so after OK the grid is filled twice.
        Llenar_Descuento()
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.DESCUENTO, g_strConexion, dgvDescuento), ts, tsmRegistro, dgvDescuento).PermisoSelect = False Then Me.Close()
L0:
        pg.f_blnError()
    End Sub

    Private Sub tsmEliminar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        On Error GoTo L0
        ' An empty grid returns before the permission check and the prompt.
        If dgvDescuento.RowCount = 0 Then Exit Sub
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("delete", Variables.DESCUENTO, g_strConexion, dgvDescuento), ts, tsmRegistro, dgvDescuento).PermisoDelete = False Then Exit Sub
        ' DefaultButton2 makes No the default answer.
        If MsgBox("Desea eliminar el registro seleccionado.", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, g_strApp) = MsgBoxResult.No Then Exit Sub
        ' The delete runs in a transaction on cn. After the commit the row is removed from the
        ' grid directly instead of reloading it.
        g_Tran = cn.BeginTransaction
        SqlS.f_intSQL("DELETE FROM nom_descuento WHERE ide_descuento ='" & Replace(dgvDescuento.Item("ide_descuento", dgvDescuento.CurrentRow.Index).Value & "", "'", "''") & "'", cn, g_Tran)
        g_Tran.Commit()
        dgvDescuento.Rows.RemoveAt(dgvDescuento.CurrentRow.Index)
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.DESCUENTO, g_strConexion, dgvDescuento), ts, tsmRegistro, dgvDescuento).PermisoSelect = False Then Me.Close() : Exit Sub

L0:
        ' The success path also reaches this line when select permission is still granted. The
        ' transaction is rolled back only when pg.f_blnError returns True.
        If pg.f_blnError() Then SqlS.DeshacerTransaccion(g_Tran)
    End Sub
    
    Private Sub tsmSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        ' Closes mdinomina rather than just this form.
        mdinomina.Close()
    End Sub

    ''' <summary>
    ''' Has no Handles clause. It is reached only through the AddHandler on tsbCerrar.
    ''' </summary>
    Private Sub tsmCerrar_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub tsmImprimir_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Checked before On Error is in effect, so an error raised here is not handled by L0.
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.DESCUENTO, g_strConexion, dgvDescuento), ts, tsmRegistro, dgvDescuento).PermisoSelect = False Then Me.Close() : Exit Sub

        On Error GoTo L0

        With frmReporteNet
            ' Loads DESCUENTO.rpt from the Reportes folder under the application directory.
            .g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\" & "DESCUENTO.rpt")
            .g_Reporte.RecordSelectionFormula = m_strReporte
            With .g_Reporte.DataDefinition
            End With
            .Text = "Auxulios"
            .ShowDialog()
        End With

L0:
        pg.f_blnError()
    End Sub
End Class
