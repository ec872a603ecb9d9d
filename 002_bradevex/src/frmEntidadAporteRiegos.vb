' Shows the rows of nom_entidad_aporte_arp in a grid and lets the user add, edit or delete them
' through the frmEntidadAporteRiegosRegistro dialog. Every action is gated by a permission check
' against ENTIDAD_APORTE_RIESGOS. Each time the form is activated it adds its buttons to the
' shared ts strip, and each time it is deactivated it disposes them, so the strip only carries
' this form's buttons while it has focus. Load fills the grid. Shown checks the select permission
' and sets m_blnMostrado so that later activations repeat the check. After each insert, edit or
' delete the select permission is checked again, and the form closes if it has been lost.
Imports SySObjects.SQLServer
Imports SySObjects.Formularios

Public Class frmEntidadAporteRiegos
    ''' <summary>
    ''' m_blnMostrado stays False until Shown finishes, so Activated skips its permission check on
    ''' the first activation and leaves it to Shown.
    ''' </summary>
    Private m_blnMostrado As Boolean, m_strSQL As String, m_strReporte As String
    ''' <summary>
    ''' A single field is reused for every created button, so after VisibleMenu(True) it only refers
    ''' to the last one, Cerrar.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    Private tsbSep As ToolStripSeparator
    Private Sub frm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ts.Visible = False
        VisibleMenu(False)
    End Sub
    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ts.Visible = True
        VisibleMenu(True)
        'Verifica si ya se ha mostrado
        If m_blnMostrado Then
            ' The PermisoSelect flag comes from the object that f_ActBarraGeneral returns; when it
            ' is False, the form closes instead of staying open.
            If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.ENTIDAD_APORTE_RIESGOS, g_strConexion, Me.dgvEntidad), ts, Me.tsmRegistro, Me.dgvEntidad).PermisoSelect Then
                Me.Close()
            End If
        End If
    End Sub
    Private Sub Llenar_Entidad_Riesgos()
        ' The normal path also falls through to L0, so pg.f_blnError is called whether or not an
        ' error occurred.
        On Error GoTo L0
        With Me.dgvEntidad
            ' Loads the whole table into a DataSet whose table name matches the DataMember set
            ' next; the grid is bound through that pair.
            .DataSource = SqlS.f_dsDataSet("SELECT * FROM nom_entidad_aporte_arp ", "nom_entidad_aporte_arp", cn)
            .DataMember = "nom_entidad_aporte_arp"
            .Refresh()
        End With
L0: pg.f_blnError()
    End Sub

    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        ' Resume Next lets the Else branch carry on through its list of names even when a name
        ' does not match an item currently in the strip.
        On Error Resume Next
        With ts
            If Visible Then
                'Crear Botones
                tsb = New ToolStripButton()
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = My.Resources.Recursos.nuevo24
                AddHandler tsb.Click, AddressOf tsmNuevo_Click
                .Items.Add(tsb)
                ' The matching menu items get the same images as the toolbar buttons.
                tsmNuevo.Image = My.Resources.Recursos.nuevo24

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep1"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton()
                tsb.Name = "tsbModificar"
                tsb.Text = "Modificar"
                tsb.Image = My.Resources.Recursos.modificar24
                AddHandler tsb.Click, AddressOf tsmModificar_Click
                .Items.Add(tsb)
                tsmModificar.Image = My.Resources.Recursos.modificar24

                tsb = New ToolStripButton()
                tsb.Name = "tsbEliminar"
                tsb.Text = "Eliminar"
                tsb.Image = My.Resources.Recursos.eliminar24
                AddHandler tsb.Click, AddressOf tsmEliminar_Click
                .Items.Add(tsb)
                tsmEliminar.Image = My.Resources.Recursos.eliminar24

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep4"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton()
                tsb.Name = "tsbCerrar"
                tsb.Text = "Cerrar"
                tsb.Image = My.Resources.Recursos.cerrar24
                AddHandler tsb.Click, AddressOf tsmCerrar_Click
                .Items.Add(tsb)

            Else
                ' Disposing removes each button from ts, so the next activation can add fresh ones
                ' without duplicating them.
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
            ' Runs on both the show and the hide path.
            tsmSalir.Image = My.Resources.Recursos.salir24
        End With
    End Sub
    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        With Me.dgvEntidad
            ' The key column stays in the grid, hidden, because the edit and delete handlers read
            ' it from the current row. AutoGenerateColumns is off, so the data loaded afterwards
            ' fills the designer columns.
            .Columns("ide_entidad").Visible = False
            .AutoGenerateColumns = False
        End With
        Llenar_Entidad_Riesgos()
    End Sub
    Private Sub frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        'Permisos
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.ENTIDAD_APORTE_RIESGOS, g_strConexion, Me.dgvEntidad), ts, Me.tsmRegistro, Me.dgvEntidad).PermisoSelect Then
            Me.Close()
        End If
        ' Set after the permission check, so when the check closes the form it closes before being
        ' maximized.
        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True

    End Sub

    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ts.Visible = False
        ' The form disposes itself once closed.
        Me.Dispose()
    End Sub

    Private Sub tsmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Insertar", Variables.ENTIDAD_APORTE_RIESGOS, g_strConexion, Me.dgvEntidad), ts, Me.tsmRegistro, Me.dgvEntidad).PermisoInsert Then Exit Sub
        ' g_blnEditando is False for a new record and True in tsmModificar_Click; the shared
        ' dialog is opened in both cases.
        g_blnEditando = False
        ' The dialog's default instance is shared, so its text boxes may still hold values from an
        ' earlier use.
        With frmEntidadAporteRiegosRegistro
            If .ShowDialog = DialogResult.OK Then
                Me.Llenar_Entidad_Riesgos()
            End If
        End With
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.ENTIDAD_APORTE_RIESGOS, g_strConexion, Me.dgvEntidad), ts, Me.tsmRegistro, Me.dgvEntidad).PermisoSelect Then
            Me.Close()
        End If
    End Sub
    Private Sub tsmModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        On Error GoTo L0
        With frmEntidadAporteRiegosRegistro
            If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("actualizar", Variables.ENTIDAD_APORTE_RIESGOS, g_strConexion, Me.dgvEntidad), ts, Me.tsmRegistro, Me.dgvEntidad).PermisoUpdate Then Exit Sub
            ' The key is taken from the current row, with single quotes doubled before it is
            ' placed in the SQL literal. If there is no current row, the error jumps to L0.
            Dim dt As DataTable = SqlS.f_dtDataTable("SELECT * FROM nom_entidad_aporte_arp WHERE ide_entidad ='" & Convert.ToString(Me.dgvEntidad.Item("ide_entidad", Me.dgvEntidad.CurrentRow.Index).Value).Replace("'", "''") & "'", g_strConexion)
            ' When no row matches, the dialog opens without its text boxes being refilled.
            If dt.Rows.Count > 0 Then
                .txtEntidad.Text = dt.Rows(0)("nom_tercero")
                .txtCodigo.Text = dt.Rows(0)("cod_tercero")
                .txtIdentificacion.Text = dt.Rows(0)("nit_tercero")
            End If
            g_blnEditando = True
            If .ShowDialog = DialogResult.OK Then
                Me.Llenar_Entidad_Riesgos()
            End If
        End With
        ' Reloads the grid again whatever the dialog returned, so an accepted edit triggers two
        ' reloads.
        Me.Llenar_Entidad_Riesgos()
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.ENTIDAD_APORTE_RIESGOS, g_strConexion, Me.dgvEntidad), ts, Me.tsmRegistro, Me.dgvEntidad).PermisoSelect Then
            Me.Close()
        End If
L0: pg.f_blnError()
    End Sub

    Private Sub tsmEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        On Error GoTo L0
        ' An empty grid has no current row to delete.
        If Me.dgvEntidad.RowCount = 0 Then Exit Sub
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("delete", Variables.ENTIDAD_APORTE_RIESGOS, g_strConexion, Me.dgvEntidad), ts, Me.tsmRegistro, Me.dgvEntidad).PermisoDelete Then Exit Sub

        ' DefaultButton2 makes No the default answer.
        If MsgBox("Desea eliminar el registro seleccionado.", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, g_strApp) = vbNo Then Exit Sub
        ' The transaction is opened on the shared connection cn. Once it is committed, the row is
        ' removed from the grid directly rather than by reloading.
        g_Tran = cn.BeginTransaction
        SqlS.f_intSQL("DELETE FROM nom_entidad_aporte_arp WHERE ide_entidad ='" & Convert.ToString(Me.dgvEntidad.Item("ide_entidad", Me.dgvEntidad.CurrentRow.Index).Value).Replace("'", "''") & "'", cn, g_Tran)
        g_Tran.Commit()
        Me.dgvEntidad.Rows.RemoveAt(Me.dgvEntidad.CurrentRow.Index)
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.ENTIDAD_APORTE_RIESGOS, g_strConexion, Me.dgvEntidad), ts, Me.tsmRegistro, Me.dgvEntidad).PermisoSelect Then
            Me.Close()
            Exit Sub
        End If
' Both the error path and the normal path reach this line. DeshacerTransaccion runs only when
' pg.f_blnError returns True.
L0:     If pg.f_blnError Then
            SqlS.DeshacerTransaccion(g_Tran)
        End If
    End Sub

    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        ' Closes mdinomina rather than only this form.
        mdinomina.Close()
    End Sub

    ''' <summary>
    ''' It has no Handles clause; it is connected only through the AddHandler call in VisibleMenu.
    ''' </summary>
    Private Sub tsmCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub tsmImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.ENTIDAD_APORTE_RIESGOS, g_strConexion, Me.dgvEntidad), ts, Me.tsmRegistro, Me.dgvEntidad).PermisoSelect Then
            Me.Close()
            Exit Sub
        End If
        ' Error trapping starts after the permission check, so a failure inside that check is not
        ' routed to L0.
        On Error GoTo L0
        With frmReporteNet
            ' The report file is loaded from the Reportes folder under the application directory,
            ' and its record selection formula is set from m_strReporte.
            .g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\ENTIDAD_APORTE_RIESGOS.rpt")
            .g_Reporte.RecordSelectionFormula = m_strReporte
            Dim Ddef As CrystalDecisions.CrystalReports.Engine.DataDefinition
            Ddef = .g_Reporte.DataDefinition
            .Text = "Auxulios"
            .ShowDialog()
        End With
L0: pg.f_blnError()
    End Sub
End Class
