' Lists payment periods in a grid and lets the user add, edit and delete them, handing add and
' edit to the frmPeriodoRegistro dialog and deleting directly in the database. While the form is
' active it places its own buttons on the shared mdinomina.tsBarra toolbar, and it removes them
' when it deactivates. Every action first checks permissions through f_Permiso and
' f_ActBarraGeneral, and closes the form whenever select permission is missing. After each change
' the grid is either reloaded through Llenar_Periodo or updated in place.
Imports sys_sueldos.clases

Public Class frmPeriodo

#Region "Variables"

    Private m_blnMostrado As Boolean
    Private m_strSQL, m_strReporte As String
    ''' <summary>
    ''' Reused for every button VisibleMenu builds, so it only refers to the last one added; the
    ''' click handlers are attached with AddHandler instead.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    Private tsbSep As ToolStripSeparator

#End Region

#Region "Funciones, procedimientos"

    ''' <summary>
    ''' True adds Nuevo, Modificar, Eliminar and Cerrar with two separators to the shared toolbar
    ''' and sets matching icons on the menu items; False removes toolbar items by name.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        Dim ts As ToolStrip
        ts = mdinomina.tsBarra
        ' Lets each Dispose line run even when that item is not on the toolbar, such as tsbBuscar
        ' or tsbImprimir, which this method never adds.
        On Error Resume Next
        If Visible Then
            tsb = New ToolStripButton
            tsb.Name = "tsbNuevo"
            tsb.Text = "Nuevo"
            tsb.Image = My.Resources.nuevo24
            AddHandler tsb.Click, AddressOf tsmNuevo_Click

            ts.Items.Add(tsb)
            tsmNuevo.Image = My.Resources.nuevo24
            tsbSep = New ToolStripSeparator
            tsbSep.Name = "tsbSep1"
            ts.Items.Add(tsbSep)

            tsb = New ToolStripButton
            tsb.Name = "tsbModificar"
            tsb.Text = "Modificar"
            tsb.Image = My.Resources.modificar24
            AddHandler tsb.Click, AddressOf tsmModificar_Click
            ts.Items.Add(tsb)
            tsmModificar.Image = My.Resources.modificar24

            tsb = New ToolStripButton
            tsb.Name = "tsbEliminar"
            tsb.Text = "Eliminar"
            tsb.Image = My.Resources.eliminar24
            AddHandler tsb.Click, AddressOf tsmEliminar_Click
            ts.Items.Add(tsb)
            tsmEliminar.Image = My.Resources.eliminar24
            tsbSep = New ToolStripSeparator
            tsbSep.Name = "tsbSep2"
            ts.Items.Add(tsbSep)

            tsb = New ToolStripButton
            tsb.Name = "tsbCerrar"
            tsb.Text = "Cerrar"
            tsb.Image = My.Resources.cerrar24
            AddHandler tsb.Click, AddressOf tsmCerrar_Click
            ts.Items.Add(tsb)
        Else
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
        tsmSalir.Image = My.Resources.salir24
        ts = Nothing

    End Sub

#End Region

#Region "Eventos"

    ''' <summary>
    ''' Removing the buttons on deactivation keeps another form's buttons from sitting next to these
    ''' on the shared toolbar; Activated adds them again.
    ''' </summary>
    Private Sub frm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ts.Visible = False
        VisibleMenu(False)
    End Sub

    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ts.Visible = True
        VisibleMenu()
        ' Activated fires before Shown on first display, so the flag skips this check until
        ' frm_Shown has done the first one.
        If m_blnMostrado Then
            Dim Permiso As clsPermiso
            Permiso = f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.PERIODO, g_strConexion, dgvPeriodo), _
                        ts, tsmRegistro, dgvPeriodo)
            If Permiso.PermisoSelect = False Then Me.Close()
        End If

    End Sub

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Normal
        With Me
            With .dgvPeriodo
                ' The key column stays hidden but stays in the grid, because edit and delete read
                ' it from the current row.
                .Columns("ide_periodo").Visible = False
                .AutoGenerateColumns = False
            End With
        End With
        Llenar_Periodo()
    End Sub

    Private Sub frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Dim Permiso As clsPermiso
        Permiso = f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.PERIODO, g_strConexion, dgvPeriodo), _
                    ts, tsmRegistro, dgvPeriodo)
        If Permiso.PermisoSelect = False Then Me.Close()
        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True

    End Sub

    ''' <summary>
    ''' The form disposes itself once closed.
    ''' </summary>
    Private Sub frmPeriodo_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ts.Visible = False
        Dispose()

    End Sub

    Private Sub tsmNuevo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        Dim Permiso As clsPermiso
        Permiso = f_ActBarraGeneral(f_Permiso("Insertar", Variables.PERIODO, g_strConexion, dgvPeriodo), _
                   ts, tsmRegistro, dgvPeriodo)
        If Permiso.PermisoInsert = False Then Exit Sub

        ' False here and True in tsmModificar_Click is the only way these two handlers set the
        ' dialog up differently, apart from the fields prefilled for editing.
        g_blnEditando = False
        If frmPeriodoRegistro.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Llenar_Periodo()
        End If
        Permiso = f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.PERIODO, g_strConexion, dgvPeriodo), _
                   ts, tsmRegistro, dgvPeriodo)
        If Permiso.PermisoSelect = False Then Me.Close()
    End Sub

    Private Sub tsmModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        ' The normal path also reaches L0, so f_blnError runs on both success and failure.
        On Error GoTo L0
        Dim Permiso As clsPermiso
        With frmPeriodoRegistro
            Permiso = f_ActBarraGeneral(f_Permiso("actualizar", Variables.PERIODO, g_strConexion, dgvPeriodo), _
                       ts, tsmRegistro, dgvPeriodo)
            If Permiso.PermisoUpdate = False Then Exit Sub
            Dim dt As DataTable

            ' Doubling single quotes keeps the key inside the SQL literal; a key O'B becomes
            ' 'O''B'. The trailing & "" turns a Nothing cell into an empty string.
            dt = f_dtDataTable("SELECT * FROM view_nom_seccion_periodo_pago WHERE ide_periodo ='" & Replace(CStr(dgvPeriodo.Rows(dgvPeriodo.CurrentRow.Index).Cells("ide_periodo").Value & ""), "'", "''") & "'", g_strConexion)
            If dt.Rows.Count > 0 Then
                With frmPeriodoRegistro
                    ' Writes the date as day, month and four-digit year with no separators, which
                    ' is how the masked box expects it.
                    .mskFechaDesde.Text = Format(CDate(dt.Rows(0).Item("per_desde")), "ddMMyyyy")
                    .mskFechaHasta.Text = Format(CDate(dt.Rows(0).Item("per_hasta")), "ddMMyyyy")
                    .cboMes.Text = dt.Rows(0).Item("mes_periodo")
                    .cboSeccion.Text = dt.Rows(0).Item("nom_seccion")
                    ' While editing, the section is shown but cannot be changed.
                    .cboSeccion.Enabled = False
                End With
            End If
            g_blnEditando = True
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Llenar_Periodo()
            End If
        End With
        Llenar_Periodo()
        Permiso = f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.PERIODO, g_strConexion, dgvPeriodo), _
                   ts, tsmRegistro, dgvPeriodo)
        If Permiso.PermisoSelect = False Then Me.Close()
L0:
        Call f_blnError("")
    End Sub

    Private Sub tsmEliminar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        On Error GoTo L0
        ' An empty grid has no current row to delete, so the handler stops here.
        If dgvPeriodo.RowCount = 0 Then Exit Sub
        Dim Permiso As clsPermiso
        Permiso = f_ActBarraGeneral(f_Permiso("delete", Variables.PERIODO, g_strConexion, dgvPeriodo), _
                   ts, tsmRegistro, dgvPeriodo)

        If Permiso.PermisoDelete = False Then Exit Sub
        ' DefaultButton2 makes No the default, so pressing Enter cancels.
        If MsgBox("Desea eliminar el registro seleccionado.", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, g_strApp) = MsgBoxResult.No Then Exit Sub

        ' The delete runs inside g_Tran so that the error handler at L0 can roll it back through
        ' DeshacerTransaccion.
        g_Tran = cn.BeginTransaction
        f_intSQL("DELETE FROM nom_periodo_liquidacion_pago WHERE ide_periodo ='" & Replace(CStr(dgvPeriodo.Rows(dgvPeriodo.CurrentRow.Index).Cells("ide_periodo").Value & ""), "'", "''") & "'", cn, g_Tran)
        g_Tran.Commit()
        ' Removes the row from the grid instead of reloading it, so the displayed list matches the
        ' deleted record without a new query.
        dgvPeriodo.Rows.RemoveAt(dgvPeriodo.CurrentRow.Index)
        Permiso = f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.PERIODO, g_strConexion, dgvPeriodo), _
                           ts, tsmRegistro, dgvPeriodo)
        ' Exit Sub after closing keeps the code from reaching L0 once the form is closed.
        If Permiso.PermisoSelect = False Then Me.Close() : Exit Sub
L0:
        ' The rollback depends on the result of f_blnError; the success path also reaches this
        ' line.
        If f_blnError("") Then Call DeshacerTransaccion(g_Tran)
    End Sub

    Private Sub tsmSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        ' Closes the main mdinomina window, not only this form.
        mdinomina.Close()

    End Sub

    ''' <summary>
    ''' Has no Handles clause; it runs only through the Cerrar toolbar button that VisibleMenu wires
    ''' up.
    ''' </summary>
    Private Sub tsmCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()

    End Sub

    Private Sub Llenar_Periodo()
        On Error GoTo L0
        ' The CASE turns 'S' into 'Si' and any other value, NULL included, into 'No'.
        m_strSQL = "SELECT * ,CASE per_cerrado WHEN 'S' THEN 'Si' ELSE 'No' END AS periodo_cerrado " & _
                    "FROM view_nom_seccion_periodo_pago"
        With dgvPeriodo
            ' Binding to the table named "c" through DataMember replaces whatever rows the grid
            ' showed before.
            .DataSource = f_dsDataSet(m_strSQL, "c", cn, Nothing)
            .DataMember = "c"
        End With
L0:
        Call f_blnError("")
    End Sub

#End Region


End Class
