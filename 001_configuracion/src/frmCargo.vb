''' <summary>
''' Lists the rows of the cargo table in dgvCargo, sorted by nom_cargo, and lets the user add, edit,
''' delete, refresh and print them. Each action first gets a permission from SqlS.f_Permiso and
''' passes it to SqlS.f_ActBarraGeneral with Variables.ts, tsmRegistro and the grid, then reads the
''' matching flag. A denied flag disposes or closes the form. Toolbar buttons are added to
''' Variables.ts on activation and removed on deactivation. Edit and delete act on the row index
''' kept in m_intRow, and share g_blnEditando and the controls of frmCargoRegistro with that dialog.
''' </summary>
Public Class frmCargo
    Private m_strSQL As String
    ''' <summary>
    ''' Index of the grid row last entered, set by dgvCargo_RowEnter; edit and delete read the
    ''' cod_cargo cell of this row.
    ''' </summary>
    Private m_intRow As Integer
    ''' <summary>
    ''' Set by the Shown handler, so Activated checks the select permission only after Shown has
    ''' run.
    ''' </summary>
    Private m_blnMostrado As Boolean
    ''' <summary>
    ''' Reused for every button VisibleMenu creates, so afterwards it holds only the last one,
    ''' Cerrar; buttons are removed later by Name, not through this field.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    Private tsbSep As ToolStripSeparator

#Region " Metodos "

    ''' <summary>
    ''' With True, the default, builds this form's buttons on Variables.ts and sets the menu item
    ''' images; with False it disposes the items by name. On Error Resume Next lets the sequence go
    ''' on when one lookup or Dispose raises an error.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        On Error Resume Next

        With Variables.ts
            If Visible = True Then
                'Barra de Botones

                tsb = New ToolStripButton
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = My.Resources.Recurso.nuevo24
                ' Each button is wired to the same handler as its menu item, so the permission
                ' checks are the same whichever control is clicked.
                AddHandler tsb.Click, AddressOf tsmNuevo_Click
                .Items.Add(tsb)
                tsmNuevo.Image = My.Resources.Recurso.nuevo24
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep1"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbModificar"
                tsb.Text = "Modificar"
                tsb.Image = My.Resources.Recurso.modificar24
                AddHandler tsb.Click, AddressOf tsmModificar_Click
                .Items.Add(tsb)
                tsmModificar.Image = My.Resources.Recurso.modificar24

                tsb = New ToolStripButton
                tsb.Name = "tsbEliminar"
                tsb.Text = "Eliminar"
                tsb.Image = My.Resources.Recurso.eliminar24
                AddHandler tsb.Click, AddressOf tsmEliminar_Click
                .Items.Add(tsb)
                tsmEliminar.Image = My.Resources.Recurso.eliminar24


                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep3"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbRefrescar"
                tsb.Text = "Refrescar"
                tsb.Image = My.Resources.Recurso.refrescar24
                AddHandler tsb.Click, AddressOf tsmRefrescar_Click
                .Items.Add(tsb)
                tsmRefrescar.Image = My.Resources.Recurso.refrescar24

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep4"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbImprimir"
                tsb.Text = "Imprimir"
                tsb.Image = My.Resources.Recurso.imprimir24
                AddHandler tsb.Click, AddressOf tsmImprimir_Click
                .Items.Add(tsb)
                tsmImprimir.Image = My.Resources.Recurso.imprimir24

                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep5"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbCerrar"
                tsb.Text = "Cerrar"
                tsb.Image = My.Resources.Recurso.cerrar24
                AddHandler tsb.Click, AddressOf tsmCerrar_Click
                .Items.Add(tsb)
            Else
                ' Lookup uses the Name values given at creation; disposing a ToolStripItem also
                ' removes it from its owner's Items.
                .Items("tsbNuevo").Dispose()
                .Items("tsbSep1").Dispose()
                .Items("tsbModificar").Dispose()
                .Items("tsbEliminar").Dispose()
                .Items("tsbSep2").Dispose()
                .Items("tsbBuscar").Dispose()
                .Items("tsbSep3").Dispose()
                .Items("tsbImprimir").Dispose()
                .Items("tsbSep4").Dispose()
                .Items("tsbRefrescar").Dispose()
                .Items("tsbSep5").Dispose()
                .Items("tsbCerrar").Dispose()
            End If

            ' The exit menu image is set in both branches, whether the buttons are being added or
            ' removed.
            tsmSalir.Image = My.Resources.Recurso.salir24

        End With
    End Sub

    ''' <summary>
    ''' Loads the grid only when the select check returns PermisoSelect True; the check is run again
    ''' after loading.
    ''' </summary>
    Sub Refrescar()
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", enumModulos.Cargo, g_strConexion, dgvCargo), Variables.ts, tsmRegistro, dgvCargo).PermisoSelect = True Then
            LLenarCargo()
            If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", enumModulos.Cargo, g_strConexion, dgvCargo), Variables.ts, tsmRegistro, dgvCargo).PermisoSelect = False Then
            End If
        End If
    End Sub

#End Region

#Region " Eventos "

    Private Sub frmCargo_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        Variables.ts.Visible = False

        VisibleMenu(False)
    End Sub

    ''' <summary>
    ''' Turning off AutoGenerateColumns before binding keeps only the columns defined on the grid,
    ''' including the one named cod_cargo that edit and delete read.
    ''' </summary>
    Private Sub frmCargo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        With dgvCargo
            .AutoGenerateColumns = False
        End With
        LLenarCargo()
    End Sub

    ''' <summary>
    ''' Binds the grid to the "cargo" table of the dataset from SqlS.f_dsDataSet; DataMember has to
    ''' match the table name passed in. Control reaches L0 both after success and on error, so
    ''' pg.f_blnError is called either way.
    ''' </summary>
    Private Sub LLenarCargo()
        On Error GoTo L0
        With dgvCargo
            .DataSource = SqlS.f_dsDataSet("SELECT * FROM cargo " & _
               "ORDER BY nom_cargo", "cargo", cn, Nothing)
            .DataMember = "cargo"
            .Refresh()
        End With

L0:
        Dim L_Error As String = ""
        pg.f_blnError(L_Error)
    End Sub

    ''' <summary>
    ''' Runs each time the form gains focus and pairs with Deactivate: the buttons are added here
    ''' and disposed there, so they are never duplicated.
    ''' </summary>
    Private Sub frmCargo_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Variables.ts.Visible = True

        VisibleMenu()

        If m_blnMostrado = True Then
            If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", enumModulos.Cargo, g_strConexion, dgvCargo), Variables.ts, tsmRegistro, dgvCargo).PermisoSelect = False Then
                Me.Close()
            End If
        End If
    End Sub

    Private Sub dgvCargo_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCargo.RowEnter
        m_intRow = e.RowIndex
    End Sub

    ''' <summary>
    ''' A denied select permission disposes the form right after it first appears; otherwise it is
    ''' marked as shown and maximized.
    ''' </summary>
    Private Sub frmCargo_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", enumModulos.Cargo, g_strConexion, dgvCargo), Variables.ts, tsmRegistro, dgvCargo).PermisoSelect = False Then
            Me.Dispose()
        End If
        m_blnMostrado = True

        'Maximizamos el formulario
        Me.WindowState = FormWindowState.Maximized
    End Sub

    ''' <summary>
    ''' Hides Variables.ts so no buttons stay visible once the form is gone.
    ''' </summary>
    Private Sub frmCargo_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Variables.ts.Visible = False
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Needs the insert permission. g_blnEditando is False here and True in the edit handler before
    ''' the same dialog opens modally. After the dialog closes, the grid is reloaded and select
    ''' permission is checked again.
    ''' </summary>
    Private Sub tsmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Insertar", enumModulos.Cargo, g_strConexion, dgvCargo), Variables.ts, tsmRegistro, dgvCargo).PermisoInsert = False Then
            Me.Dispose()
            Exit Sub
        End If
        g_blnEditando = False
        frmCargoRegistro.ShowDialog()

        'Refrescamos los datos
        LLenarCargo()
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", enumModulos.Cargo, g_strConexion, dgvCargo), Variables.ts, tsmRegistro, dgvCargo).PermisoSelect = False Then
            Me.Dispose()
        End If


    End Sub

    ''' <summary>
    ''' The order is: delete permission, an empty-grid exit, then a Yes/No prompt whose default is
    ''' No (DefaultButton2). Only then is the row with the selected cod_cargo deleted inside a
    ''' transaction on cn. Single quotes in the key are doubled for the SQL literal, so A'1 becomes
    ''' A''1.
    ''' </summary>
    Private Sub tsmEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        On Error GoTo L0
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Eliminar", enumModulos.Cargo, g_strConexion, dgvCargo), Variables.ts, tsmRegistro, dgvCargo).PermisoDelete = False Then
            Me.Dispose()
            Exit Sub
        End If

        If dgvCargo.RowCount = 0 Then
            Exit Sub
        End If

        Dim l_intResul As Integer
        l_intResul = MsgBox("Desea eliminar el registro seleccionado.", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, My.Application.Info.ProductName)

        If l_intResul = vbNo Then
            Exit Sub
        End If

        ' g_Tran is shared; if an error jumps to L0, pg.f_blnError returns True and the same
        ' transaction goes to SqlS.DeshacerTransaccion.
        g_Tran = cn.BeginTransaction

        SqlS.f_intSQL("DELETE FROM cargo " & _
                     "WHERE cod_cargo ='" & _
                            Replace(Me.dgvCargo.Rows(m_intRow).Cells("cod_cargo").Value.ToString, "'", "''") & "'", cn, g_Tran)
        g_Tran.Commit()

        ' The row is removed from the grid, then the grid is rebound to a fresh query so it
        ' matches the table after the commit.
        dgvCargo.Rows.RemoveAt(m_intRow)
        With dgvCargo
            .DataSource = SqlS.f_dsDataSet("SELECT * FROM cargo " & _
               "ORDER BY nom_cargo", "cargo", cn, Nothing)
            .DataMember = "cargo"
        End With

        'Refrescamos los datos
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", enumModulos.Cargo, g_strConexion, dgvCargo), Variables.ts, tsmRegistro, dgvCargo).PermisoSelect = False Then
            Me.Dispose()
        End If


L0:
        Dim L_Error As String = ""
        If pg.f_blnError(L_Error) = True Then
            SqlS.DeshacerTransaccion(g_Tran)
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Needs the select permission and exits quietly when it is denied. Loads cargo.rpt from the
    ''' Reportes folder under the application directory, binds it to the whole cargo table, and
    ''' shows frmReporteNet modally. The wait cursor is reset before the dialog opens.
    ''' </summary>
    Private Sub tsmImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmImprimir.Click
        'Validamos que el usuario pueda ver el reporte
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", enumModulos.Cargo, g_strConexion, dgvCargo), Variables.ts, tsmRegistro, dgvCargo).PermisoSelect = False Then
            Exit Sub
        End If


        On Error GoTo L0

        With frmReporteNet
            Cursor.Current = Cursors.WaitCursor
            .Text = "Cargos"
            With .g_Reporte
                .Load(My.Application.Info.DirectoryPath & "\Reportes\" & "cargo.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
                '*** Parametros del Reporte 
                .DataDefinition.FormulaFields.Item("Entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
                .DataDefinition.FormulaFields.Item("Informacion").Text = "'" & UCase(g_strInformacion) & "'"

                .SetDataSource(SqlS.f_dtDataTable("SELECT * FROM  " & _
                "cargo ", g_strConexion))
            End With
            Cursor.Current = Cursors.Arrow
            .ShowDialog()
        End With
L0:
        Dim L_Error As String = ""
        pg.f_blnError(L_Error)
    End Sub

    ''' <summary>
    ''' Needs the update permission and a non-empty grid. Reads the selected row again from the
    ''' database by cod_cargo and copies name, code and level into frmCargoRegistro. txtCodigo goes
    ''' through pg.ActDes first. Sets g_blnEditando True before the modal dialog.
    ''' </summary>
    Private Sub tsmModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Actualizar", enumModulos.Cargo, g_strConexion, dgvCargo), Variables.ts, tsmRegistro, dgvCargo).PermisoUpdate = False Then
            Me.Dispose()
            Exit Sub
        End If

        If dgvCargo.RowCount = 0 Then
            Exit Sub
        End If

        Dim L_dtTableBD As DataTable

        L_dtTableBD = SqlS.f_dtDataTable("SELECT * FROM cargo " & _
                    "WHERE cod_cargo ='" & _
                    Replace(Me.dgvCargo.Rows(m_intRow).Cells("cod_cargo").Value.ToString, "'", "''") & "'", g_strConexion)

        With frmCargoRegistro
            ' If no row matches, the dialog still opens, keeping whatever text its controls
            ' already hold.
            If L_dtTableBD.Rows.Count > 0 Then
                pg.ActDes(.txtCodigo, False, Nothing, "Vacio", "Vacio")
                .txtCargo.Text = L_dtTableBD.Rows(0).Item("nom_cargo").ToString
                .txtCodigo.Text = L_dtTableBD.Rows(0).Item("cod_cargo").ToString
                .txtnivel.Text = L_dtTableBD.Rows(0).Item("ide_nivel_cargo").ToString
            End If

            g_blnEditando = True
            .ShowDialog()
        End With


        'Refrescamos los datos
        LLenarCargo()
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", enumModulos.Cargo, g_strConexion, dgvCargo), Variables.ts, tsmRegistro, dgvCargo).PermisoSelect = False Then
            Me.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it runs only through the Cerrar toolbar button wired in
    ''' VisibleMenu.
    ''' </summary>
    Private Sub tsmCerrar_Click(ByVal sender As Object, ByVal e As EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes mdisysconfiguracion, not only this form.
    ''' </summary>
    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        mdisysconfiguracion.Close()
    End Sub

    ''' <summary>
    ''' Unlike the other handlers, a denied select permission here calls Close rather than Dispose,
    ''' so FormClosed runs and hides Variables.ts.
    ''' </summary>
    Private Sub tsmRefrescar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmRefrescar.Click

        LLenarCargo()

        'Refrescamos los datos
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", enumModulos.Cargo, g_strConexion, dgvCargo), Variables.ts, tsmRegistro, dgvCargo).PermisoSelect = False Then
            Me.Close()
        End If

    End Sub

    Private Sub dgvCargo_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCargo.CellContentClick

    End Sub
#End Region

End Class
