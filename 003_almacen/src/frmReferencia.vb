''' <summary>
''' Lists the rows of alm_referencia in a grid and runs the new, modify, delete, refresh, print and
''' close actions from both menu items and toolbar buttons. The toolbar buttons are built each time
''' the form is activated and disposed each time it is deactivated, so the shared toolbar ts holds
''' this form's buttons only while the form is active. Each action first checks its own permission
''' flag in the result of SqlS.f_ActBarraGeneral. After new, modify, refresh and delete, the select
''' permission is checked again, and losing it closes or disposes the form. m_blnMostrado and
''' m_strSQL carry state between the event handlers.
''' </summary>
Public Class frmReferencia
    ''' <summary>
    ''' Set to True at the end of the Shown handler, so the Activated handler skips its select check
    ''' until the first display has completed.
    ''' </summary>
    Dim m_blnMostrado As Boolean
    ''' <summary>
    ''' Holds the listing query from LlenarReferencia so that printing uses the same rows and
    ''' ordering as the grid.
    ''' </summary>
    Dim m_strSQL As String
    ''' <summary>
    ''' A single field is reused for every toolbar button, and each button's Click is attached with
    ''' AddHandler rather than through WithEvents.
    ''' </summary>
    Private WithEvents tsb As System.Windows.Forms.ToolStripButton
    Dim tsbSep As System.Windows.Forms.ToolStripSeparator

    ''' <summary>
    ''' Removing the buttons here keeps the shared toolbar from collecting duplicate buttons with
    ''' the same names on the next activation.
    ''' </summary>
    Private Sub frmReferencia_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        VisibleMenu(False)
    End Sub

    Private Sub frmReferencia_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ts.Visible = True
        VisibleMenu()
        ' On the first display Activated runs before Shown, so the permission check there is left
        ' to the Shown handler.
        If m_blnMostrado Then
            If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.REFERENCIA, g_strConexion, dgvReferencia), ts, tsmRegistro, dgvReferencia).PermisoSelect Then
                Me.Close()
                Exit Sub
            End If
        End If
    End Sub

    Public Sub LlenarReferencia()
        m_strSQL = "SELECT * FROM alm_referencia ORDER BY nom_referencia"

        ' Errors jump to L0, and f_blnError runs on both the normal path and the error path.
        On Error GoTo L0
        With dgvReferencia
            .DataSource = SqlS.f_dsDataSet(m_strSQL, "alm_referencia", cn)
            .DataMember = "alm_referencia"
            .Refresh()
        End With
L0:

        f_blnError()

    End Sub

    Private Sub frmReferencia_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        With dgvReferencia
            ' With auto-generation off, the grid shows only its designer-defined columns and binds
            ' them by their data property names.
            .AutoGenerateColumns = False
        End With
        LlenarReferencia()
    End Sub

    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        ' In the removal branch, a button that was never added makes Items(name) return Nothing,
        ' and Resume Next moves on to the next Dispose.
        On Error Resume Next
        With ts
            If Visible Then
                ' Each button gets a fixed Name so the removal branch can find it by key, and the
                ' matching menu item gets the same image.
                tsb = New System.Windows.Forms.ToolStripButton
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = frmImg.img.Images("nuevo")
                AddHandler tsb.Click, AddressOf tsmNuevo_Click
                .Items.Add(Me.tsb)
                tsmNuevo.Image = frmImg.img.Images("nuevo")
                tsbSep = New System.Windows.Forms.ToolStripSeparator
                tsbSep.Name = "tsbSep1"
                .Items.Add(tsbSep)

                tsb = New System.Windows.Forms.ToolStripButton
                tsb.Name = "tsbModificar"
                tsb.Text = "Modificar"
                tsb.Image = frmImg.img.Images("modificar")
                AddHandler tsb.Click, AddressOf tsmModificar_Click
                .Items.Add(Me.tsb)
                tsmModificar.Image = frmImg.img.Images("modificar")

                tsb = New System.Windows.Forms.ToolStripButton
                tsb.Name = "tsbEliminar"
                tsb.Text = "Eliminar"
                tsb.Image = frmImg.img.Images("eliminar")
                AddHandler tsb.Click, AddressOf tsmEliminar_Click
                .Items.Add(Me.tsb)
                tsmEliminar.Image = frmImg.img.Images("eliminar")

                tsbSep = New System.Windows.Forms.ToolStripSeparator
                tsbSep.Name = "tsbSep2"
                .Items.Add(tsbSep)

                tsb = New System.Windows.Forms.ToolStripButton
                tsb.Name = "tsbRefrescar"
                tsb.Text = "Refrescar"
                tsb.Image = frmImg.img.Images("refrescar")
                AddHandler tsb.Click, AddressOf tsmRefrescar_Click
                .Items.Add(Me.tsb)
                tsmRefrescar.Image = frmImg.img.Images("refrescar")

                tsbSep = New System.Windows.Forms.ToolStripSeparator
                tsbSep.Name = "tsbSep3"
                .Items.Add(tsbSep)

                tsb = New System.Windows.Forms.ToolStripButton
                tsb.Name = "tsbImprimir"
                tsb.Text = "Imprimir"
                tsb.Image = frmImg.img.Images("imprimir")
                AddHandler tsb.Click, AddressOf tsmImprimir_Click
                .Items.Add(Me.tsb)
                tsmImprimir.Image = frmImg.img.Images("imprimir")

                tsbSep = New System.Windows.Forms.ToolStripSeparator
                tsbSep.Name = "tsbSep4"
                .Items.Add(tsbSep)

                tsb = New System.Windows.Forms.ToolStripButton
                tsb.Name = "tsbCerrar"
                tsb.Text = "Cerrar"
                tsb.Image = frmImg.img.Images("cerrar")
                AddHandler tsb.Click, AddressOf tsmCerrar_Click
                .Items.Add(Me.tsb)
                tsmCerrar.Image = frmImg.img.Images("cerrar")

            Else
                ' Disposing a ToolStripItem also removes it from its owner's Items collection.
                .Items("tsbNuevo").Dispose()
                .Items("tsbSep1").Dispose()
                .Items("tsbModificar").Dispose()
                .Items("tsbEliminar").Dispose()
                .Items("tsbSep2").Dispose()
                .Items("tsbRefrescar").Dispose()
                .Items("tsbSep3").Dispose()
                .Items("tsbImprimir").Dispose()
                .Items("tsbSep4").Dispose()
                .Items("tsbCerrar").Dispose()

            End If
            tsmSalir.Image = frmImg.img.Images("salir")
        End With

    End Sub

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub

    Public Sub frmReferencia_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.REFERENCIA, g_strConexion, dgvReferencia), ts, tsmRegistro, dgvReferencia).PermisoSelect Then
            Me.Close()
        End If
        ' These two lines still run after Close has been requested when the permission check
        ' fails.
        WindowState = FormWindowState.Maximized
        m_blnMostrado = True
    End Sub

    Private Sub tsmNuevo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Insertar", mdlVariable.REFERENCIA, g_strConexion, dgvReferencia), ts, tsmRegistro, dgvReferencia).PermisoInsert Then
            Exit Sub
        End If
        ' tsmModificar_Click sets this shared flag to True, so the registration dialog is opened
        ' here with it cleared.
        g_blnEditando = False
        frmReferenciaRegistro.ShowDialog()
        ' The select permission is checked again after the dialog, and the form is disposed if it
        ' has been lost.
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.REFERENCIA, g_strConexion, dgvReferencia), ts, tsmRegistro, dgvReferencia).PermisoSelect Then
            Dispose()
        End If
    End Sub

    Private Sub tsmModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmModificar.Click

        ' The flag is set before the permission check, so it stays True even when the method exits
        ' early.
        g_blnEditando = True
        Dim dtDataTable As DataTable

        On Error GoTo L0
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("actualizar", mdlVariable.REFERENCIA, g_strConexion, dgvReferencia), ts, tsmRegistro, dgvReferencia).PermisoUpdate Then
            Exit Sub
        End If
        ' A code value of 0 in the current row stops the action, and so does the delete handler.
        If dgvReferencia.Item("cod_referencia", dgvReferencia.CurrentRow.Index).Value = 0 Then Exit Sub

        ' Appending "" turns the cell value into a string, and single quotes are doubled, so
        ' O'Neil becomes O''Neil inside the literal.
        dtDataTable = SqlS.f_dtDataTable("SELECT * FROM alm_referencia WHERE cod_referencia ='" & Replace(dgvReferencia.Item("cod_referencia", dgvReferencia.CurrentRow.Index).Value & "", "'", "''") & "'", g_strConexion)
        With frmReferenciaRegistro
            If dtDataTable.Rows.Count > 0 Then
                Des(.txtCodigo, False)
                .txtCodigo.Text = dtDataTable.Rows(0)("cod_referencia")
                .txtReferencia.Text = dtDataTable.Rows(0)("nom_referencia")
            End If
            ' The table is passed to dtCerrar after its values have been copied into the dialog's
            ' text boxes and before the dialog opens.
            dtCerrar(dtDataTable)
            .ShowDialog()
        End With
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.REFERENCIA, g_strConexion, dgvReferencia), ts, tsmRegistro, dgvReferencia).PermisoSelect Then
            Dispose()
        End If
' Both normal completion and an error end here at f_blnError.
L0:
        f_blnError()
    End Sub

    Private Sub tsmEliminar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        On Error GoTo L0
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("delete", mdlVariable.REFERENCIA, g_strConexion, dgvReferencia), ts, tsmRegistro, dgvReferencia).PermisoDelete Then
            Exit Sub
        End If
        If dgvReferencia.Item("cod_referencia", dgvReferencia.CurrentRow.Index).Value = 0 Then Exit Sub

        If MsgBox("Desea eliminar el registro seleccionado.", vbQuestion + vbYesNo + vbDefaultButton2, Text) = vbNo Then
            Exit Sub
        End If
        ' The delete runs inside a transaction on the shared connection cn, held in the global
        ' g_Transaccion.
        g_Transaccion = cn.BeginTransaction()

        SqlS.f_intSQL("DELETE FROM alm_referencia WHERE cod_referencia = '" & Replace(dgvReferencia.Item("cod_referencia", dgvReferencia.CurrentRow.Index).Value & "", "'", "''") & "'", cn, g_Transaccion)
        g_Transaccion.Commit()
        ' The grid row is removed directly instead of reloading the whole list.
        dgvReferencia.Rows.RemoveAt(dgvReferencia.CurrentRow.Index)
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.REFERENCIA, g_strConexion, dgvReferencia), ts, tsmRegistro, dgvReferencia).PermisoSelect Then
            Me.Close()
            Exit Sub
        End If
L0:
        ' The transaction is rolled back only when f_blnError returns True.
        If f_blnError() Then
            SqlS.DeshacerTransaccion(g_Transaccion)
        End If
    End Sub

    Private Sub tsmImprimir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmImprimir.Click
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.REFERENCIA, g_strConexion, dgvReferencia), ts, tsmRegistro, dgvReferencia).PermisoSelect Then
            Me.Close()
            Exit Sub
        End If
        On Error GoTo L0
        ' The main MDI form is disabled while the report dialog is open, and L0 enables it again
        ' on both the success path and the error path.
        mdisysalmacen.Enabled = False
        With frmReporteNet
            ' The report file is loaded from a Reportes folder next to the executable.
            .g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\referencia.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
            ' Each formula value is wrapped in single quotes so the report reads it as a string
            ' literal; for example, the name Almacen becomes 'Almacen'.
            .g_Reporte.DataDefinition.FormulaFields.Item("entidad").Text = "'" & g_strNombreEntidad & "'"
            .g_Reporte.DataDefinition.FormulaFields.Item("informacion").Text = "'" & g_strInformacion & "'"
            .g_Reporte.DataDefinition.FormulaFields.Item("departamento").Text = "'" & g_strNombreDepartamento & "'"
            .g_Reporte.SetDataSource(SqlS.f_dtDataTable(m_strSQL, g_strConexion))
            .Text = "Referencia"
            .ShowDialog()
        End With
L0:
        mdisysalmacen.Enabled = True
        f_blnError()
    End Sub

    Private Sub tsmCerrar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmCerrar.Click
        Me.Close()
    End Sub

    Private Sub frmReferencia_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The shared toolbar is hidden when this form closes.
        ts.Visible = False
        Dispose()
    End Sub

    Private Sub tsmSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        ' Closes the MDI parent form, not just this child form.
        mdisysalmacen.Close()
    End Sub

    Private Sub tsmRefrescar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmRefrescar.Click
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.REFERENCIA, g_strConexion, dgvReferencia), ts, tsmRegistro, dgvReferencia).PermisoSelect Then
            Exit Sub
        End If

        ' The grid is reloaded only after the select permission has been confirmed, and that
        ' permission is checked again after the reload.
        LlenarReferencia()
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.REFERENCIA, g_strConexion, dgvReferencia), ts, tsmRegistro, dgvReferencia).PermisoSelect Then
            Dispose()
        End If
    End Sub

End Class
