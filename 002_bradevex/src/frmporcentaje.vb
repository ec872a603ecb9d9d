' Lists the rows of the nom_porcentaje_descuentos table in a grid and lets the user add, edit or
' delete them through the frmporcentajeRegistro dialog. On activation it adds its own buttons to
' the shared toolbar of mdinomina, and on deactivation it removes them, so each active child form
' owns that toolbar. Every action first asks f_ActBarraGeneral for the matching permission.
' Afterwards it rechecks the select permission and closes the form if that is gone. Load fills the
' grid, and Shown checks permission and sets m_blnMostrado, so Activated rechecks only on later
' activations.
Imports System.windows.forms
Public Class frmporcentaje
    ''' <summary>
    ''' Becomes True only at the end of frm_Shown, so the activation that happens before the first
    ''' Shown skips the permission check that Shown does itself.
    ''' </summary>
    Private m_blnMostrado As Boolean
    Private m_strSQL As String
    Private m_strReporte As String
    ''' <summary>
    ''' Reused for every toolbar button created in VisibleMenu, so it refers only to the last one
    ''' built; clicks are wired per button with AddHandler.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    Private tsbSep As ToolStripSeparator

#Region "Form"

    Private Sub frm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ' Hides the form's own strip and strips the shared toolbar buttons, leaving
        ' mdinomina.tsBarra free for whichever child form activates next.
        ts.Visible = False
        Call VisibleMenu(False)
    End Sub

    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ts.Visible = True
        Call VisibleMenu()
        If m_blnMostrado Then

            ' A permission revoked while the form was in the background closes it the next time it
            ' is activated.
            If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.PERIODO, g_strConexion, Me.dgvPeriodo), ts, Me.tsmRegistro, Me.dgvPeriodo).PermisoSelect Then
                Me.Close()
            End If
        End If
    End Sub

    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)

        With mdinomina.tsBarra
            On Error Resume Next 'Si ya existe que no lo cree
            If Visible Then

                ' New button objects are built on every activation, because deactivation disposes
                ' the previous ones; the matching menu items receive the same images.
                tsb = New ToolStripButton
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = My.Resources.nuevo24
                AddHandler tsb.Click, AddressOf tsmNuevo_Click
                .Items.Add(tsb)
                Me.tsmNuevo.Image = My.Resources.nuevo24

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep1"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbModificar"
                tsb.Text = "Modificar"
                tsb.Image = My.Resources.modificar24
                AddHandler tsb.Click, AddressOf tsmModificar_Click
                .Items.Add(tsb)
                Me.tsmModificar.Image = My.Resources.modificar24

                tsb = New ToolStripButton
                tsb.Name = "tsbEliminar"
                tsb.Text = "Eliminar"
                tsb.Image = My.Resources.eliminar24
                AddHandler tsb.Click, AddressOf tsmEliminar_Click
                .Items.Add(tsb)
                Me.tsmEliminar.Image = My.Resources.eliminar24

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep2"
                .Items.Add(tsbSep)


                tsb = New ToolStripButton
                tsb.Name = "tsbCerrar"
                tsb.Text = "Cerrar"
                tsb.Image = My.Resources.cerrar24
                AddHandler tsb.Click, AddressOf tsmCerrar_Click
                .Items.Add(tsb)

            Else

                ' Items are looked up by name; with Resume Next active, a name with no item here
                ' raises an error and execution just moves to the next line, so absent buttons
                ' such as tsbBuscar or tsbImprimir are passed over.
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

            ' Runs in both branches, so the exit menu image is set whether buttons are added or
            ' removed.
            Me.tsmSalir.Image = My.Resources.salir24
        End With
    End Sub

    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Normal
        With Me.dgvPeriodo
            ' The key column stays in the grid but hidden; Modificar and Eliminar read the record
            ' key from it.
            .Columns("ide_periodo").Visible = False
            .AutoGenerateColumns = False
        End With
        Call Llenar_Periodo()
    End Sub

    Private Sub frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Closes before maximizing when the user lacks select permission on this table.
        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.PERIODO, g_strConexion, Me.dgvPeriodo), ts, Me.tsmRegistro, Me.dgvPeriodo).PermisoSelect Then
            Me.Close()
        End If
        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True
    End Sub

    Private Sub frmporcentaje_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ts.Visible = False
        Me.Dispose()
    End Sub



#End Region

#Region "Barra"
    Private Sub tsmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        ' Leaves at once, without opening the dialog, when insert permission is refused.
        If Not f_ActBarraGeneral(f_Permiso("Insertar", Variables.PERIODO, g_strConexion, Me.dgvPeriodo), ts, Me.tsmRegistro, Me.dgvPeriodo).PermisoInsert Then Exit Sub

        ' Global flag set before showing the shared registration dialog: False for a new record
        ' here, True in tsmModificar_Click.
        g_blnEditando = False
        With frmporcentajeRegistro
            ' The grid is reloaded only when the dialog returns OK; a cancelled dialog leaves it
            ' untouched.
            Select Case .ShowDialog
                Case Windows.Forms.DialogResult.OK
                    Call Llenar_Periodo()
            End Select
        End With

        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.PERIODO, g_strConexion, Me.dgvPeriodo), ts, Me.tsmRegistro, Me.dgvPeriodo).PermisoSelect Then
            Me.Close()
        End If
    End Sub


    Private Sub tsmModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        On Error GoTo Err_Renamed
        If Not f_ActBarraGeneral(f_Permiso("actualizar", Variables.PERIODO, g_strConexion, Me.dgvPeriodo), ts, Me.tsmRegistro, Me.dgvPeriodo).PermisoUpdate Then Exit Sub
        Dim dt As DataTable
        Dim str As String
        ' The hidden ide_periodo cell of the current row is matched against ide_porcentaje; a cell
        ' holding 7 yields a query ending in WHERE ide_porcentaje ='7'.
        str = "SELECT * FROM nom_porcentaje_descuentos WHERE ide_porcentaje ='" & Me.dgvPeriodo.Rows(Me.dgvPeriodo.CurrentRow.Index).Cells("ide_periodo").Value & "'"
        dt = f_dtDataTable(str, g_strConexion)

        ' The dialog fields are prefilled only when a matching row exists, and each column goes
        ' into the control of the same name; the year goes into a MaskedTextBox and the
        ' percentages into TextBoxes.
        If dt.Rows.Count > 0 Then
            With frmporcentajeRegistro
                CType(.año_porcentaje, MaskedTextBox).Text = dt.Rows(0).Item("año_porcentaje")
                CType(.por_salud_empleado, TextBox).Text = dt.Rows(0).Item("por_salud_empleado")
                CType(.por_salud_empleador, TextBox).Text = dt.Rows(0).Item("por_salud_empleador")
                CType(.por_pension_empleado, TextBox).Text = dt.Rows(0).Item("por_pension_empleado")
                CType(.por_pension_empleador, TextBox).Text = dt.Rows(0).Item("por_pension_empleador")
                CType(.por_fondo_solidaridad, TextBox).Text = dt.Rows(0).Item("por_fondo_solidaridad")
                CType(.por_cesantias, TextBox).Text = dt.Rows(0).Item("por_cesantias")
                CType(.por_cesantias_intereces, TextBox).Text = dt.Rows(0).Item("por_cesantias_intereces")
                CType(.por_primaservicios, TextBox).Text = dt.Rows(0).Item("por_primaservicios")

            End With
        End If

        g_blnEditando = True
        With frmporcentajeRegistro
            Select Case .ShowDialog
                Case Windows.Forms.DialogResult.OK
                    Call Llenar_Periodo()
            End Select
        End With
        ' Reloads the grid a second time whatever the dialog returned.
        Call Llenar_Periodo()

        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.PERIODO, g_strConexion, Me.dgvPeriodo), ts, Me.tsmRegistro, Me.dgvPeriodo).PermisoSelect Then
            Me.Close()
        End If

Err_Renamed:
        Const cMetodoFuncion As String = ""
        f_blnError(cMetodoFuncion)
    End Sub

    Private Sub tsmEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        On Error GoTo Err_Renamed
        ' An empty grid has no current row to delete.
        If Me.dgvPeriodo.RowCount = 0 Then Exit Sub
        If Not f_ActBarraGeneral(f_Permiso("delete", Variables.PERIODO, g_strConexion, Me.dgvPeriodo), ts, Me.tsmRegistro, Me.dgvPeriodo).PermisoDelete Then Exit Sub
        ' DefaultButton2 makes No the default answer, so pressing Enter does not delete.
        If MsgBox("Desea eliminar el registro seleccionado.", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, g_strApp) = MsgBoxResult.No Then Exit Sub

        ' The DELETE runs on the shared connection cn inside g_Tran and is committed straight
        ' away, which leaves the rollback below only for errors raised before the commit.
        g_Tran = cn.BeginTransaction
        Call f_intSQL("DELETE FROM nom_porcentaje_descuentos WHERE ide_porcentaje ='" & Me.dgvPeriodo.Rows(Me.dgvPeriodo.CurrentRow.Index).Cells("ide_periodo").Value & "'", cn, g_Tran)
        g_Tran.Commit()

        ' Removes the row from the grid directly instead of reloading the table.
        Me.dgvPeriodo.Rows.RemoveAt(Me.dgvPeriodo.CurrentRow.Index)

        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.PERIODO, g_strConexion, Me.dgvPeriodo), ts, Me.tsmRegistro, Me.dgvPeriodo).PermisoSelect Then
            Me.Close()
            Exit Sub
        End If

Err_Renamed:
        Const cMetodoFuncion As String = ""
        ' The transaction is undone through DeshacerTransaccion only when f_blnError returns True.
        If f_blnError(cMetodoFuncion) Then
            Call DeshacerTransaccion(g_Tran)
        End If
    End Sub

    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        ' Closes the MDI parent and, with it, the whole application window.
        mdinomina.Close()
    End Sub

    ''' <summary>
    ''' Has no Handles clause; it is reached only through the tsbCerrar toolbar button wired in
    ''' VisibleMenu.
    ''' </summary>
    Private Sub tsmCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

#End Region

#Region "Metodos"

    Private Sub Llenar_Periodo()
        On Error GoTo Err_Renamed
        ' Loads every row unfiltered; the DataSet table is named "c", and DataMember selects that
        ' table as the grid's source.
        m_strSQL = "SELECT * FROM nom_porcentaje_descuentos "
        With Me.dgvPeriodo
            .DataSource = f_dsDataSet(m_strSQL, "c", cn, Nothing)
            .DataMember = "c"
        End With
Err_Renamed:
        Const cMetodoFuncion As String = ""
        f_blnError(cMetodoFuncion)
    End Sub

#End Region


    ''' <summary>
    ''' Empty handler; clicking cell content in the grid does nothing.
    ''' </summary>
    Private Sub dgvPeriodo_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPeriodo.CellContentClick

    End Sub
End Class
