''' <summary>
''' Lists the rows of nom_entidad_aporte_salud in dgvEntidad and lets the user add, modify and
''' delete them, add and modify going through the frmEntidadAporteSaludRegistro dialog. While the
''' form is active, toolbar buttons are created in ts and wired to the same handlers as the menu
''' items; on deactivation they are disposed by name. New, modify, delete and print first ask
''' SqlS.f_Permiso and SqlS.f_ActBarraGeneral for the matching permission and stop when it is
''' missing. Afterwards the select permission is checked again and the form closes if it is gone.
''' g_blnEditando is set just before the dialog opens: False for new, True for modify.
''' </summary>
Public Class frmEntidadAporteSalud
    ''' <summary>
    ''' Set only at the end of frm_Shown, so Activated skips its permission check until Shown has
    ''' made the first one.
    ''' </summary>
    Dim m_blnMostrado As Boolean
    Dim m_strSQL As String
    Dim m_strReporte As String
    Private WithEvents tsb As ToolStripButton
    Dim tsbSep As ToolStripSeparator
#Region "Form"
    ''' <summary>
    ''' Activated builds a new set of buttons each time, so removing them here keeps them from
    ''' piling up across activations.
    ''' </summary>
    Private Sub frm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ts.Visible = False
        Call VisibleMenu(False)
    End Sub

    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ts.Visible = True
        Call VisibleMenu(True)
        If m_blnMostrado Then If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.ENTIDAD_APORTE_SALUD, g_strConexion, dgvEntidad), ts, tsmRegistro, dgvEntidad).PermisoSelect Then Me.Close()
    End Sub
    Private Sub Llenar_Entidad_Salud()
        ' Control reaches L0 both on error and on normal completion, so f_blnError is called on
        ' both paths.
        On Error GoTo L0
        With dgvEntidad
            ' Every column is fetched, but frm_Load turns AutoGenerateColumns off, so only the
            ' grid's existing columns show.
            .DataSource = SqlS.f_dsDataSet("SELECT * FROM nom_entidad_aporte_salud ", "nom_entidad_aporte_salud", cn, Nothing)
            .DataMember = "nom_entidad_aporte_salud"
            .Refresh()
        End With
L0:     Dim p_Error As String = ""
        f_blnError(p_Error)

    End Sub
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        ' A key lookup in Items that finds nothing yields Nothing, and Dispose on it throws;
        ' Resume Next skips that item and goes on with the rest.
        On Error Resume Next
        With ts
            If Visible Then
                ' The tsb field is reused for every button, so only the last one created stays
                ' referenced; the clicks are wired through AddHandler.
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

                ' Items are found by Name, so these keys must match the names assigned in the
                ' branch above.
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
    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With dgvEntidad
            ' The key column is hidden but still read as dgvEntidad("ide_entidad", row) by modify
            ' and delete.
            .Columns("ide_entidad").Visible = False
            .AutoGenerateColumns = False
        End With
        Call Llenar_Entidad_Salud()
    End Sub

    Private Sub frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' The first permission check runs here, and m_blnMostrado is set only after it.
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.ENTIDAD_APORTE_SALUD, g_strConexion, dgvEntidad), ts, tsmRegistro, dgvEntidad).PermisoSelect Then Me.Close()
        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True
    End Sub

    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ts.Visible = False
        Me.Dispose()
    End Sub
#End Region

#Region "MenuRegistro"
    Private Sub tsmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Insertar", Variables.ENTIDAD_APORTE_SALUD, g_strConexion, dgvEntidad), ts, tsmRegistro, dgvEntidad).PermisoInsert Then Exit Sub
        ' Marks the dialog's use as an insert; modify sets True.
        g_blnEditando = False

        If frmEntidadAporteSaludRegistro.ShowDialog = Windows.Forms.DialogResult.OK Then
            Call Llenar_Entidad_Salud()
        End If

        ' Checked again after the dialog in case the permissions changed meanwhile.
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.ENTIDAD_APORTE_SALUD, g_strConexion, dgvEntidad), ts, tsmRegistro, dgvEntidad).PermisoSelect Then Me.Close()
    End Sub

    Private Sub tsmModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        On Error GoTo L0
        Dim dtDatos As DataTable
        With frmEntidadAporteSaludRegistro
            If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("actualizar", Variables.ENTIDAD_APORTE_SALUD, g_strConexion, dgvEntidad), ts, tsmRegistro, dgvEntidad).PermisoUpdate Then Exit Sub
            ' The key comes from the current row with single quotes doubled, so a value O'B
            ' becomes the literal 'O''B' inside the query text.
            dtDatos = SqlS.f_dtDataTable("SELECT * FROM nom_entidad_aporte_salud WHERE ide_entidad ='" & Replace(dgvEntidad("ide_entidad", dgvEntidad.CurrentRow.Index).Value & "", "'", "''") & "'", g_strConexion)
            If dtDatos.Rows.Count > 0 Then
                ' With no matching row, the fields keep whatever text the dialog already held.
                .txtEntidad.Text = dtDatos.Rows(0).Item("nom_tercero")
                .txtCodigo.Text = dtDatos.Rows(0).Item("cod_tercero")
                .txtIdentificacion.Text = dtDatos.Rows(0).Item("nit_tercero")
            End If

            g_blnEditando = True
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Call Llenar_Entidad_Salud()
            End If
        End With
        ' This reload runs whether or not the dialog returned OK.
        Call Llenar_Entidad_Salud()

        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.ENTIDAD_APORTE_SALUD, g_strConexion, dgvEntidad), ts, tsmRegistro, dgvEntidad).PermisoSelect Then Me.Close()

L0:     Dim p_Error As String = ""
        f_blnError(p_Error)

    End Sub

    Private Sub tsmEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        On Error GoTo L0
        ' An empty grid exits before any permission check or prompt.
        If dgvEntidad.RowCount = 0 Then Exit Sub
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("delete", Variables.ENTIDAD_APORTE_SALUD, g_strConexion, dgvEntidad), ts, tsmRegistro, dgvEntidad).PermisoDelete Then Exit Sub
        ' DefaultButton2 makes No the default answer, so pressing Enter cancels.
        If MsgBox("Desea eliminar el registro seleccionado.", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question, g_strApp) = MsgBoxResult.No Then Exit Sub
        ' The delete runs in a transaction on cn; on error control jumps to L0, and
        ' DeshacerTransaccion receives g_Tran when f_blnError returns True.
        g_Tran = cn.BeginTransaction
        SqlS.f_intSQL("DELETE FROM nom_entidad_aporte_salud WHERE ide_entidad ='" & Replace(dgvEntidad("ide_entidad", dgvEntidad.CurrentRow.Index).Value & "", "'", "''") & "'", cn, g_Tran)
        g_Tran.Commit()

        ' The row is removed from the grid directly instead of reloading the table.
        dgvEntidad.Rows.RemoveAt(dgvEntidad.CurrentRow.Index)
        ' Exit Sub after Close skips L0; with permission still held, control falls through to it.
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.ENTIDAD_APORTE_SALUD, g_strConexion, dgvEntidad), ts, tsmRegistro, dgvEntidad).PermisoSelect Then Me.Close() : Exit Sub
L0:     Dim p_Error As String = ""
        If f_blnError(p_Error) Then SqlS.DeshacerTransaccion(g_Tran)

    End Sub

    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        ' Closes mdinomina rather than only this form.
        mdinomina.Close()
    End Sub

    ''' <summary>
    ''' There is no Handles clause; it is reached only through the Cerrar button wired in
    ''' VisibleMenu.
    ''' </summary>
    Private Sub tsmCerrar_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub tsmImprimir_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' This check comes before On Error GoTo L0, so an error raised inside it does not reach
        ' L0.
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.ENTIDAD_APORTE_SALUD, g_strConexion, dgvEntidad), ts, tsmRegistro, dgvEntidad).PermisoSelect Then Me.Close() : Exit Sub

        On Error GoTo L0
        With frmReporteNet
            ' The report file is loaded from the Reportes folder under the application's
            ' directory, and m_strReporte is used as its selection formula.
            .g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\ENTIDAD_APORTE_SALUD.rpt")
            .g_Reporte.RecordSelectionFormula = m_strReporte
            With .g_Reporte.DataDefinition
            End With
            .Text = "Auxulios"
            .ShowDialog()
        End With

L0:     Dim p_Error As String = ""
        f_blnError(p_Error)
    End Sub

#End Region

End Class
