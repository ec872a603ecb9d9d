' Shows the con_tipo_niif records in the grid dgvMarca, sorted by nom_tipo, and offers new,
' modify, delete, refresh, print and close actions from menu items and from buttons the form adds
' at run time. Every action first asks SqlS.f_Permiso about PLAN_CONTABLE and passes the result to
' SqlS.f_ActBarraGeneral, then stops on a denied permission. Most actions check Seleccionar again
' afterwards and close the form if it is denied. New and modify share the dialog frmMarcaRegistro
' and tell it which mode applies through g_blnEditando. The run-time buttons are created on every
' activation and disposed on every deactivation, matched by name.
Option Explicit On

Imports SySObjects
Public Class frmMarca

    ''' <summary>
    ''' Set only in frmMarca_Shown, so the Activated handler leaves the permission check of the
    ''' first display to Shown.
    ''' </summary>
    Private m_blnMostrado As Boolean
    ''' <summary>
    ''' Shared by LlenarMarca and tsmImprimir_Click, each of which overwrites it before use.
    ''' </summary>
    Private m_strSQL As String
    Private WithEvents tsb As ToolStripButton
    Private tsbSep As ToolStripSeparator
    ''' <summary>
    ''' Removes the buttons VisibleMenu added, so the next activation can add them again without
    ''' leaving two items with the same name.
    ''' </summary>
    Private Sub frmMarca_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        VisibleMenu(False)
    End Sub

    Private Sub frmMarca_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ts.Visible = True
        VisibleMenu()
        ' Runs the Seleccionar check again on every later activation and closes the form if that
        ' permission is now denied.
        If m_blnMostrado Then
            If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.PLAN_CONTABLE, g_strConexion, dgvMarca), ts, tsmRegistro, dgvMarca).PermisoSelect Then Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' The table name "nom_tipo" given to f_dsDataSet must match DataMember, or the grid binds to
    ''' nothing. Success falls through to L0 as well, so pg.f_blnError runs after every call.
    ''' </summary>
    Public Sub LlenarMarca()
        m_strSQL = "SELECT * FROM con_tipo_niif ORDER BY nom_tipo"
        On Error GoTo L0
        With dgvMarca
            .DataSource = SqlS.f_dsDataSet(m_strSQL, "nom_tipo", cn, Nothing)
            .DataMember = "nom_tipo"
            .Refresh()
        End With
L0:     pg.f_blnError("")
    End Sub

    Private Sub frmMarca_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With dgvMarca
            ' Keeps the grid to its designer columns; it must be set before LlenarMarca binds the
            ' data.
            .AutoGenerateColumns = False
        End With
        LlenarMarca()
    End Sub

    ''' <summary>
    ''' The button names are the keys the Else branch uses to dispose them, so renaming one means
    ''' changing both branches. Each button's Click goes to the handler of the matching menu item,
    ''' so both paths run the same permission checks. On Error Resume Next lets the remaining items
    ''' be handled if one image or item is missing.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        On Error Resume Next
        With ts
            If Visible Then
                tsb = New ToolStripButton
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = frmImg.img.Images.Item("nuevo")
                AddHandler tsb.Click, AddressOf tsmNuevo_Click
                .Items.Add(tsb)
                tsmNuevo.Image = frmImg.img.Images.Item("nuevo")
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep1"
                .Items.Add(tsbSep)
                tsb = New ToolStripButton
                tsb.Name = "tsbModificar"
                tsb.Text = "Modificar"
                tsb.Image = frmImg.img.Images.Item("modificar")
                AddHandler tsb.Click, AddressOf tsmModificar_Click
                .Items.Add(tsb)
                tsmModificar.Image = frmImg.img.Images.Item("modificar")
                tsb = New ToolStripButton
                tsb.Name = "tsbEliminar"
                tsb.Text = "Eliminar"
                tsb.Image = frmImg.img.Images.Item("eliminar")
                AddHandler tsb.Click, AddressOf tsmEliminar_Click
                .Items.Add(tsb)
                tsmEliminar.Image = frmImg.img.Images.Item("eliminar")
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep2"
                .Items.Add(tsbSep)
                tsb = New ToolStripButton
                tsb.Name = "tsbRefrescar"
                tsb.Text = "Refrescar"
                tsb.Image = frmImg.img.Images.Item("refrescar")
                AddHandler tsb.Click, AddressOf tsmRefrescar_Click
                .Items.Add(tsb)
                tsmRefrescar.Image = frmImg.img.Images.Item("refrescar")
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep3"
                .Items.Add(tsbSep)
                tsb = New ToolStripButton
                tsb.Name = "tsbImprimir"
                tsb.Text = "Imprimir"
                tsb.Image = frmImg.img.Images.Item("imprimir")
                AddHandler tsb.Click, AddressOf tsmImprimir_Click
                .Items.Add(tsb)
                tsmImprimir.Image = frmImg.img.Images.Item("imprimir")
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep4"
                .Items.Add(tsbSep)
                tsb = New ToolStripButton
                tsb.Name = "tsbCerrar"
                tsb.Text = "Cerrar"
                tsb.Image = frmImg.img.Images.Item("cerrar")
                AddHandler tsb.Click, AddressOf tsmCerrar_Click
                .Items.Add(tsb)
                tsmCerrar.Image = frmImg.img.Images.Item("cerrar")
            Else
                ' Disposing a ToolStripItem also removes it from its owner's Items collection.
                .Items.Item("tsbNuevo").Dispose()
                .Items.Item("tsbSep1").Dispose()
                .Items.Item("tsbModificar").Dispose()
                .Items.Item("tsbEliminar").Dispose()
                .Items.Item("tsbSep2").Dispose()
                .Items.Item("tsbRefrescar").Dispose()
                .Items.Item("tsbSep3").Dispose()
                .Items.Item("tsbImprimir").Dispose()
                .Items.Item("tsbSep4").Dispose()
                .Items.Item("tsbCerrar").Dispose()
            End If
            ' Set in both branches, so the Salir image is present whether the buttons are shown or
            ' removed.
            tsmSalir.Image = frmImg.img.Images.Item("salir")
        End With
    End Sub

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub frmMarca_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Closes at once if Seleccionar is denied; otherwise it maximizes the form and enables the
        ' checks in the Activated handler.
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.PLAN_CONTABLE, g_strConexion, dgvMarca), ts, tsmRegistro, dgvMarca).PermisoSelect Then Me.Close()
        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True
    End Sub

    Private Sub tsmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Insertar", mdlVariable.PLAN_CONTABLE, g_strConexion, dgvMarca), ts, tsmRegistro, dgvMarca).PermisoInsert Then Exit Sub
        ' False marks the dialog as a new record; tsmModificar_Click sets True.
        g_blnEditando = False
        frmMarcaRegistro.ShowDialog()
        ' The dialog may have changed the data, so the permission check is repeated and the form
        ' is disposed if Seleccionar is denied.
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.PLAN_CONTABLE, g_strConexion, dgvMarca), ts, tsmRegistro, dgvMarca).PermisoSelect Then Me.Dispose()
    End Sub

    Private Sub tsmModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        Dim dtm As DataTable
        g_blnEditando = True
        On Error GoTo L0
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("actualizar", mdlVariable.PLAN_CONTABLE, g_strConexion, dgvMarca), ts, tsmRegistro, dgvMarca).PermisoUpdate Then Exit Sub
        ' A cod_tipo of 0 is skipped without opening the dialog. With no current row, CurrentRow
        ' is Nothing and the error jumps to L0.
        If dgvMarca.Item("cod_tipo", dgvMarca.CurrentRow.Index).Value = 0 Then Exit Sub
        ' The code is written into the query as a quoted string literal.
        dtm = SqlS.f_dtDataTable("SELECT * FROM con_tipo_niif WHERE cod_tipo ='" & dgvMarca.Item("cod_tipo", dgvMarca.CurrentRow.Index).Value & "'", g_strConexion)
        With frmMarcaRegistro
            ' If no row matches, the dialog opens without these fields being filled here.
            If dtm.Rows.Count > 0 Then
                pg.Des(.txtCodigo, False)
                .txtCodigo.Text = dtm.Rows(0).Item("cod_tipo")
                .txtMarca.Text = dtm.Rows(0).Item("nom_tipo")
            End If
            pg.dtCerrar(dtm)
            .ShowDialog()
        End With
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.PLAN_CONTABLE, g_strConexion, dgvMarca), ts, tsmRegistro, dgvMarca).PermisoSelect Then Me.Dispose()
L0:     pg.f_blnError("")
    End Sub

    ''' <summary>
    ''' The confirmation defaults to No through DefaultButton2, so pressing Enter does not delete.
    ''' </summary>
    Private Sub tsmEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        Dim intResp As Integer
        On Error GoTo L0
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("delete", mdlVariable.PLAN_CONTABLE, g_strConexion, dgvMarca), ts, tsmRegistro, dgvMarca).PermisoDelete Then Exit Sub
        If dgvMarca.Item("cod_tipo", dgvMarca.CurrentRow.Index).Value = 0 Then Exit Sub
        intResp = MsgBox("Desea eliminar el registro seleccionado.", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text)
        If intResp = vbNo Then Exit Sub
        ' The delete runs inside a transaction that commits straight after the single statement.
        ' On failure, L0 rolls it back through SqlS.DeshacerTransaccion when pg.f_blnError returns
        ' True.
        g_Transaccion = cn.BeginTransaction()
        SqlS.f_intSQL("DELETE FROM con_tipo_niif WHERE cod_tipo = '" & dgvMarca.Item("cod_tipo", dgvMarca.CurrentRow.Index).Value & "'", cn, g_Transaccion)
        g_Transaccion.Commit()
        ' The grid row is removed locally instead of reloading the table, so the grid stays in
        ' step without a new query.
        dgvMarca.Rows.RemoveAt(dgvMarca.CurrentRow.Index)
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.PLAN_CONTABLE, g_strConexion, dgvMarca), ts, tsmRegistro, dgvMarca).PermisoSelect Then
            Me.Close()
            Exit Sub
        End If
L0:     If pg.f_blnError("") Then SqlS.DeshacerTransaccion(g_Transaccion)
    End Sub

    Private Sub tsmImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmImprimir.Click
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.PLAN_CONTABLE, g_strConexion, dgvMarca), ts, tsmRegistro, dgvMarca).PermisoSelect Then
            Me.Close()
        Else
            ' The aliases rename the columns to cod_marca and nom_marca, the field names supplied
            ' to marca.rpt.
            m_strSQL = "SELECT cod_tipo as cod_marca, nom_tipo as nom_marca FROM con_tipo_niif ORDER BY cod_marca, nom_marca"
            On Error GoTo L0
            ' The main window stays disabled while the report dialog is open. L0 turns it back on
            ' after both success and error.
            mdiContabilidad.Enabled = False
            With frmReporteNet
                .g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\marca.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
                ' The single quotes make each value a string literal inside the report formula.
                .g_Reporte.DataDefinition.FormulaFields.Item("entidad").Text = "'" & g_strNombreEntidad & "'"
                .g_Reporte.DataDefinition.FormulaFields.Item("informacion").Text = "'" & g_strInformacion & "'"
                .g_Reporte.DataDefinition.FormulaFields.Item("nombre1").Text = "'TIPO NIIF'"
                .g_Reporte.SetDataSource(SqlS.f_dtDataTable(m_strSQL, g_strConexion))
                .Text = "Tipos NIIF"
                .ShowDialog()
            End With
L0:         mdiContabilidad.Enabled = True
            pg.f_blnError("")
        End If
    End Sub

    Private Sub tsmCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmCerrar.Click
        Me.Close()
    End Sub

    Private Sub frmMarca_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Hidden when the form closes; the Activated handler shows it again.
        ts.Visible = False
        Me.Dispose()
    End Sub

    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        ' Closes the whole application window, not just this form.
        mdiContabilidad.Close()
    End Sub

    Private Sub tsmRefrescar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmRefrescar.Click
        ' Checks Seleccionar before reloading and again after, and disposes the form if it is
        ' denied the second time.
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.PLAN_CONTABLE, g_strConexion, dgvMarca), ts, tsmRegistro, dgvMarca).PermisoSelect Then Exit Sub
        LlenarMarca()
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", mdlVariable.PLAN_CONTABLE, g_strConexion, dgvMarca), ts, tsmRegistro, dgvMarca).PermisoSelect Then Me.Dispose()
    End Sub

End Class
