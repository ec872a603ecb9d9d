' Shows the section records of view_nom_nomina_clase_seccion in a grid and lets the user add, edit
' or delete them, each action first passing a permission check through SqlS.f_Permiso and
' SqlS.f_ActBarraGeneral with the same code 2201. Add and edit open the shared dialog
' frmSeccionRegistro, with the global g_blnEditando telling it which mode it is in, and reload the
' grid when it returns OK. Delete refuses while related rows exist in other tables, then removes
' the record inside a transaction on the shared connection. Activating the form adds its buttons
' to the main window's toolbar and deactivating it disposes them, so those two handlers must stay
' paired.
Option Explicit On
Public Class frmSeccion
    '-- Variable de mostrado
    Dim m_blnMostrado As Boolean
    '-- Variable para el SQL de la cabecera
    Dim m_strSQL As String
    '-- Variable para el reporte
    Dim m_strReporte As String
    '-- Barra.
    Private WithEvents tsb As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' tsb and tsbSep are reused for every item VisibleMenu creates; removal later finds the items
    ''' by Name in the toolbar, not through these fields.
    ''' </summary>
    Private tsbSep As System.Windows.Forms.ToolStripSeparator


    ''' <summary>
    ''' Hides the local strip and disposes this form's buttons so they do not stay on the main
    ''' toolbar while another form is active.
    ''' </summary>
    Private Sub frm_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        ts.Visible = False
        VisibleMenu(False)
    End Sub


    '-- Activación del formulario.
    Private Sub frm_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ts.Visible = True
        VisibleMenu()
        If m_blnMostrado Then
            ' Each later reactivation repeats the select check and closes the form if the
            ' permission has been withdrawn; f_ActBarraGeneral also receives the strip, menu and
            ' grid and returns the flags tested here.
            Dim perm As clsPermiso = SqlS.f_Permiso("Seleccionar", 2201, g_strConexion, dgvSeccion)
            If Not SqlS.f_ActBarraGeneral(perm, ts, tsmRegistro, dgvSeccion).PermisoSelect Then Me.Close()
        End If

    End Sub

    '-- Procedimiento de visibilidad de los menús.
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        With mdiMenu.tsBarra
            '-- Desactivar el error.
            On Error Resume Next
            If Visible Then
                ' Each toolbar button is wired to the same handler as its menu item, so the
                ' permission checks inside those handlers apply to both.
                tsb = New ToolStripButton()
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = My.Resources.nuevo24
                AddHandler tsb.Click, New EventHandler(AddressOf tsmNuevo_Click)
                .Items.Add(tsb)
                tsmNuevo.Image = My.Resources.nuevo24

                tsbSep = New System.Windows.Forms.ToolStripSeparator()
                tsbSep.Name = "tsbSep1"
                .Items.Add(tsbSep)
                tsb = New ToolStripButton()
                tsb.Name = "tsbModificar"
                tsb.Text = "Modificar"
                tsb.Image = My.Resources.modificar24
                AddHandler tsb.Click, New EventHandler(AddressOf tsmModificar_Click)
                .Items.Add(tsb)
                tsmModificar.Image = My.Resources.modificar24

                tsb = New ToolStripButton()
                tsb.Name = "tsbEliminar"
                tsb.Text = "Eliminar"
                tsb.Image = My.Resources.eliminar24
                AddHandler tsb.Click, New EventHandler(AddressOf tsmEliminar_Click)
                .Items.Add(tsb)
                tsmEliminar.Image = My.Resources.eliminar24

                tsbSep = New System.Windows.Forms.ToolStripSeparator()
                tsbSep.Name = "tsbSep2"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton()
                tsb.Name = "tsbCerrar"
                tsb.Text = "Cerrar"
                tsb.Image = My.Resources.cerrar24
                AddHandler tsb.Click, New EventHandler(AddressOf tsmCerrar_Click)
                .Items.Add(tsb)
            Else
                ' Items are looked up by Name, so these names must match the ones assigned above;
                ' disposing a ToolStripItem also removes it from the strip that owns it.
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
            tsmSalir.Image = My.Resources.salir24

        End With
    End Sub

    '-- Carga del formulario.
    Private Sub frm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Normal
        With dgvSeccion
            ' The key column stays in the grid hidden because edit and delete read the current
            ' row's id from it.
            .Columns("ide_seccion").Visible = False
            ' Turned off before binding so only the columns defined on the grid are shown, not
            ' every column of the view.
            .AutoGenerateColumns = False
            'Llena los datos de la grilla
            Llenar_Seccion()

        End With
    End Sub

    '-- Mostrado del formulario.
    Private Sub frm_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' The first select check runs here, after Load has already filled the grid; the form is
        ' then maximized and marked as shown.
        Dim perm As clsPermiso = SqlS.f_Permiso("Seleccionar", 2201, g_strConexion, dgvSeccion)
        If Not SqlS.f_ActBarraGeneral(perm, ts, tsmRegistro, dgvSeccion).PermisoSelect Then Me.Close()
        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True
    End Sub


    Private Sub frm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ts.Visible = False
        Me.Dispose()
    End Sub

    Private Sub tsmNuevo_Click(sender As Object, e As EventArgs) Handles tsmNuevo.Click
        Dim perm As clsPermiso = SqlS.f_Permiso("Insertar", 2201, g_strConexion, dgvSeccion)
        If SqlS.f_ActBarraGeneral(perm, ts, tsmRegistro, dgvSeccion).PermisoInsert Then
            ' False tells frmSeccionRegistro it is creating a record; the grid is reloaded only
            ' when the dialog returns OK.
            g_blnEditando = False
            If frmSeccionRegistro.ShowDialog = Windows.Forms.DialogResult.OK Then
                Llenar_Seccion()
            End If
            'Verifica los permisos como está el formulario 
            perm = SqlS.f_Permiso("Seleccionar", 2201, g_strConexion, dgvSeccion)
            ' The select permission is checked again after the dialog, and the form closes if it
            ' has been lost.
            If Not SqlS.f_ActBarraGeneral(perm, ts, tsmRegistro, dgvSeccion).PermisoSelect Then Me.Close()
        End If
    End Sub

    Private Sub tsmModificar_Click(sender As Object, e As EventArgs) Handles tsmModificar.Click

        On Error GoTo ErrorHandler
        Dim perm As clsPermiso
        ' With no rows there is no current row to read the id from, so the handler returns early.
        If dgvSeccion.RowCount = 0 Then Exit Sub
        With frmSeccionRegistro
            Dim dt As DataTable

            perm = SqlS.f_Permiso("actualizar", 2201, g_strConexion, dgvSeccion)
            ' Without the update permission the handler returns before the dialog is loaded.
            If Not SqlS.f_ActBarraGeneral(perm, ts, tsmRegistro, dgvSeccion).PermisoUpdate Then Exit Sub


            'Asigna al datatable dt los valores encontrados
            dt = SqlS.f_dtDataTable("SELECT * FROM view_nom_nomina_clase_seccion WHERE ide_seccion ='" & ValorSQL(dgvSeccion.Rows(dgvSeccion.CurrentRow.Index).Cells("ide_seccion").Value) & "'", g_strConexion)


            With frmSeccionRegistro
                ' When no row matches, the dialog fields are not filled; when one does, the class
                ' combo is locked so only the name can be changed.
                If dt.Rows.Count > 0 Then
                    .txtNombreSeccion.Text = dt.Rows(0).Item("nom_seccion")
                    .cboClaseNomina.Text = dt.Rows(0).Item("nom_clase_nomina")
                    .cboClaseNomina.Enabled = False
                End If
            End With

            'Establece la variable para indicar si 
            'se está editando o creando un nuevo registro
            g_blnEditando = True

            If frmSeccionRegistro.ShowDialog = Windows.Forms.DialogResult.OK Then
                Llenar_Seccion()
            End If

        End With
        Llenar_Seccion()

        'Verifica los permisos como está el formulario 
        perm = SqlS.f_Permiso("Seleccionar", 2201, g_strConexion, dgvSeccion)
        If Not SqlS.f_ActBarraGeneral(perm, ts, tsmRegistro, dgvSeccion).PermisoSelect Then Me.Close()
' The label is also reached on the normal path, so f_blnError runs after every call of this
' handler.
ErrorHandler:
        Dim strb As String = ""
        f_blnError(strb)

    End Sub


    Private Sub tsmEliminar_Click(sender As Object, e As EventArgs) Handles tsmEliminar.Click
        On Error GoTo ErrorHandler
        If dgvSeccion.RowCount = 0 Then Exit Sub

        Dim perm As clsPermiso = SqlS.f_Permiso("delete", 2201, g_strConexion, dgvSeccion)
        ' Without the delete permission nothing is checked or removed.
        If Not SqlS.f_ActBarraGeneral(perm, ts, tsmRegistro, dgvSeccion).PermisoDelete Then Exit Sub

        'Eliminar
        With dgvSeccion
            ' Seven tables are checked in turn for rows with this ide_seccion; the first one found
            ' shows its message and stops the delete before any confirmation is asked.
            If SqlS.f_blnEncontrado("nom_aporte_cesantias", "ide_seccion='" & ValorSQL(.Rows(.CurrentRow.Index).Cells("ide_seccion").Value) & "'", "ide_seccion", g_strConexion) = True Then
                MessageBox.Show("La sección no puede ser eliminada porqué se encuentra relacionada con aportes cesantía.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            ElseIf SqlS.f_blnEncontrado("nom_aporte_parafiscal", "ide_seccion='" & ValorSQL(.Rows(.CurrentRow.Index).Cells("ide_seccion").Value) & "'", "ide_seccion", g_strConexion) = True Then
                MessageBox.Show("La sección no puede ser eliminada porqué se encuentra relacionada con aportes parafiscales.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            ElseIf SqlS.f_blnEncontrado("nom_aporte_patronal_arp", "ide_seccion='" & ValorSQL(.Rows(.CurrentRow.Index).Cells("ide_seccion").Value) & "'", "ide_seccion", g_strConexion) = True Then
                MessageBox.Show("La sección no puede ser eliminada porqué se encuentra relacionada con aportes patronales ARP.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            ElseIf SqlS.f_blnEncontrado("nom_aporte_patronal_pension", "ide_seccion='" & ValorSQL(.Rows(.CurrentRow.Index).Cells("ide_seccion").Value) & "'", "ide_seccion", g_strConexion) = True Then
                MessageBox.Show("La sección no puede ser eliminada porqué se encuentra relacionada con aportes patronales a pensiones.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            ElseIf SqlS.f_blnEncontrado("nom_aporte_patronal_salud", "ide_seccion='" & ValorSQL(.Rows(.CurrentRow.Index).Cells("ide_seccion").Value) & "'", "ide_seccion", g_strConexion) = True Then
                MessageBox.Show("La sección no puede ser eliminada porqué se encuentra relacionada con aportes patronales a salud.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            ElseIf SqlS.f_blnEncontrado("nom_periodo_liquidacion_pago", "ide_seccion='" & ValorSQL(.Rows(.CurrentRow.Index).Cells("ide_seccion").Value) & "'", "ide_seccion", g_strConexion) = True Then
                MessageBox.Show("La sección no puede ser eliminada porqué se encuentra relacionada con los periodos de pago de liquidación.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            ElseIf SqlS.f_blnEncontrado("thu_tercero_cargo", "ide_seccion='" & ValorSQL(.Rows(.CurrentRow.Index).Cells("ide_seccion").Value) & "'", "ide_seccion", g_strConexion) = True Then
                MessageBox.Show("La sección no puede ser eliminada porqué se encuentra relacionada con el cargo del tercero.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        End With

        ' DefaultButton2 makes No the default answer, so pressing Enter does not delete.
        If MsgBox("Desea eliminar el registro seleccionado.", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, g_strApp) = MsgBoxResult.No Then Exit Sub
        ' The transaction is opened on the shared connection cn and stored in the global g_Tran,
        ' where the error handler below can roll it back.
        g_Tran = cn.BeginTransaction

        SqlS.f_intSQL("DELETE FROM nom_nomina_seccion WHERE ide_seccion ='" & ValorSQL(dgvSeccion.Rows(dgvSeccion.CurrentRow.Index).Cells("ide_seccion").Value) & "'", cn, g_Tran)

        g_Tran.Commit()


        ' After the commit the row is removed from the grid directly instead of reloading the
        ' whole view.
        dgvSeccion.Rows.RemoveAt(dgvSeccion.CurrentRow.Index)

        'Verifica los permisos como está el formulario
        perm = SqlS.f_Permiso("Seleccionar", 2201, g_strConexion, dgvSeccion)
        If Not SqlS.f_ActBarraGeneral(perm, ts, tsmRegistro, dgvSeccion).PermisoSelect Then
            Me.Close()
            Exit Sub
        End If

' Reached on both the normal and the error path; the transaction is rolled back only when
' f_blnError reports an error.
ErrorHandler:
        Dim strb As String = ""
        If f_blnError(strb) = True Then
            SqlS.DeshacerTransaccion(g_Tran)
        End If

    End Sub
    Private Sub tsmSalir_Click(sender As Object, e As EventArgs) Handles tsmSalir.Click
        ' Closes the main window mdiMenu, not only this form.
        mdiMenu.Close()
    End Sub
    ''' <summary>
    ''' Has no Handles clause; it runs only from the Cerrar button that VisibleMenu adds.
    ''' </summary>
    Private Sub tsmCerrar_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Private Sub Llenar_Seccion()

        On Error GoTo ErrorHandler
        Dim strB As String = ""
        ' Loads every row of the view, with no filter.
        m_strSQL = "SELECT * FROM view_nom_nomina_clase_seccion"

        'Llena los datos de la grilla
        With dgvSeccion
            ' The data set table is named "c", so DataMember must use the same name for the grid
            ' to bind to it.
            .DataSource = SqlS.f_dsDataSet(m_strSQL, "c", cn, Nothing)
            .DataMember = "c"

        End With
' Also reached after a successful load, so f_blnError is called on every fill.
ErrorHandler:
        f_blnError(strB)
    End Sub

    '-- Valor de texto seguro para una consulta SQL.
    Private Function ValorSQL(ByVal valor As Object) As String
        ' Converts the value to text and doubles each single quote, so a name such as O'Neil
        ' becomes O''Neil inside a quoted SQL literal.
        Return Replace(Convert.ToString(valor), "'", "''")
    End Function


End Class
