' Lists the rows of the nom_aporte_patronal table in a grid and lets the user add, edit and delete
' them, opening frmAportePatronalRegistro for data entry and reloading the grid afterwards. Each
' action first asks f_ActBarraGeneral, fed by f_Permiso, whether the user holds the matching
' right. After an action the select right is checked again, and the form closes if that right is
' missing. The shared toolbar ts receives this form's buttons when the form is activated and loses
' them when it is deactivated. The global g_blnEditando tells the entry dialog whether it is
' creating or editing a record.
Imports System.Windows.Forms
Imports Rpt = CrystalDecisions.CrystalReports.Engine
Imports SySObjects.SQLs
Imports System.Data
Imports System.Data.SqlClient
Imports System.IO.FileStream
Imports System.IO.StreamWriter
Public Class frmAportePatronal
    ''' <summary>
    ''' Becomes True only at the end of Shown, so the permission check in Activated is skipped on
    ''' the first activation, which Shown covers with its own check.
    ''' </summary>
    Dim m_blnMostrado As Boolean
    Dim m_strSQL As String
    Dim m_strReporte As String

#Region " Windows Form Designer generated code "

    Private WithEvents tsb As ToolStripButton
    Dim tsbSep As ToolStripSeparator


#End Region

    ''' <summary>
    ''' Hides the shared toolbar and strips the buttons that Activated added, so the next activation
    ''' does not stack a second set on top of them.
    ''' </summary>
    Private Sub frm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ts.Visible = False
        VisibleMenu(False)
    End Sub
    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ts.Visible = True
        VisibleMenu()
        If m_blnMostrado Then
            If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.APORTE_PATRONAL, g_strConexion, dgvAportePatronal), ts, tsmRegistro, dgvAportePatronal).PermisoSelect Then
                Me.Close()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Rebinds the grid to a freshly loaded copy of the whole table through the connection cn. Any
    ''' failure jumps to L0, where f_blnError handles the error instead of raising it.
    ''' </summary>
    Private Sub Llenar_Aporte_Patronal()
        On Error GoTo L0
        With dgvAportePatronal
            .DataSource = f_dsDataSet("SELECT * FROM nom_aporte_patronal", "nom_aporte_patronal", cn, Nothing)
            .DataMember = "nom_aporte_patronal"
            .Refresh()
        End With
        Exit Sub
L0:
        Dim strError As String = ""
        f_blnError(strError)
    End Sub
    ''' <summary>
    ''' With Visible True, builds new toolbar buttons on every call and wires them to the same
    ''' handlers as the menu items. With False, disposes items looked up by Name. Under Resume Next,
    ''' a name that finds no item makes Dispose fail on Nothing, and removal simply carries on with
    ''' the next line.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        On Error Resume Next
        Dim oToolBar As ToolStrip = ts
        If Visible Then
            ' tsb is reused for every button, so after this block it refers only to the last one.
            ' The buttons are found again later by their Name, not through this field.
            tsb = New ToolStripButton
            tsb.Name = "tsbNuevo"
            tsb.Text = "Nuevo"
            tsb.Image = My.Resources.Recursos.nuevo24
            AddHandler tsb.Click, AddressOf Me.tsmNuevo_Click
            oToolBar.Items.Add(tsb)
            tsmNuevo.Image = My.Resources.Recursos.nuevo24

            tsbSep = New ToolStripSeparator
            tsbSep.Name = "tsbSep1"
            oToolBar.Items.Add(tsbSep)

            tsb = New ToolStripButton
            tsb.Name = "tsbModificar"
            tsb.Text = "Modificar"
            tsb.Image = My.Resources.Recursos.modificar24
            AddHandler tsb.Click, AddressOf Me.tsmModificar_Click
            oToolBar.Items.Add(tsb)
            tsmModificar.Image = My.Resources.Recursos.modificar24

            tsb = New ToolStripButton
            tsb.Name = "tsbEliminar"
            tsb.Text = "Eliminar"
            tsb.Image = My.Resources.Recursos.eliminar24
            AddHandler tsb.Click, AddressOf Me.tsmEliminar_Click
            oToolBar.Items.Add(tsb)
            tsmEliminar.Image = My.Resources.Recursos.eliminar24

            tsbSep = New ToolStripSeparator
            tsbSep.Name = "tsbSep4"
            oToolBar.Items.Add(tsbSep)

            tsb = New ToolStripButton
            tsb.Name = "tsbCerrar"
            tsb.Text = "Cerrar"
            tsb.Image = My.Resources.Recursos.cerrar24
            AddHandler tsb.Click, AddressOf Me.tsmCerrar_Click
            oToolBar.Items.Add(tsb)
        Else
            ' Items are found by the names assigned in the branch above, so a renamed button would
            ' no longer be removed.
            oToolBar.Items("tsbNuevo").Dispose()
            oToolBar.Items("tsbSep1").Dispose()
            oToolBar.Items("tsbModificar").Dispose()
            oToolBar.Items("tsbEliminar").Dispose()
            oToolBar.Items("tsbSep2").Dispose()
            oToolBar.Items("tsbBuscar").Dispose()
            oToolBar.Items("tsbSep3").Dispose()
            oToolBar.Items("tsbImprimir").Dispose()
            oToolBar.Items("tsbSep4").Dispose()
            oToolBar.Items("tsbCerrar").Dispose()
            oToolBar.Items("tsbSep5").Dispose()
        End If
        tsmSalir.Image = My.Resources.Recursos.salir24
        oToolBar = Nothing
    End Sub

    ''' <summary>
    ''' Turning off AutoGenerateColumns before binding keeps the grid to its designer columns.
    ''' ide_patronal stays in the grid but hidden, so the edit and delete handlers can still read
    ''' the key of the current row.
    ''' </summary>
    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        With dgvAportePatronal
            .Columns("ide_patronal").Visible = False
            .AutoGenerateColumns = False
        End With
        Call Llenar_Aporte_Patronal()
    End Sub

    ''' <summary>
    ''' Closes the form at once if the user lacks the select right. Otherwise it maximizes the form
    ''' and enables the check on later activations.
    ''' </summary>
    Private Sub frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.APORTE_PATRONAL, g_strConexion, dgvAportePatronal), ts, tsmRegistro, dgvAportePatronal).PermisoSelect Then
            Me.Close()
        End If
        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True
    End Sub
    ''' <summary>
    ''' Hides the shared toolbar and disposes the form, so the next time it opens it is built fresh.
    ''' </summary>
    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ts.Visible = False
        Me.Dispose()
    End Sub

    Private Sub tsmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        If Not f_ActBarraGeneral(f_Permiso("Insertar", Variables.APORTE_PATRONAL, g_strConexion, dgvAportePatronal), ts, tsmRegistro, dgvAportePatronal).PermisoInsert Then Exit Sub
        ' False tells the entry dialog to insert a new record. The grid reloads only if the dialog
        ' returns OK.
        g_blnEditando = False
        With frmAportePatronalRegistro
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Call Llenar_Aporte_Patronal()
            End If
        End With
        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.APORTE_PATRONAL, g_strConexion, dgvAportePatronal), ts, tsmRegistro, dgvAportePatronal).PermisoSelect Then
            Me.Close()
        End If
    End Sub

    Private Sub tsmModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        On Error GoTo L0
        Dim dtRst As DataTable
        With frmAportePatronalRegistro
            If Not f_ActBarraGeneral(f_Permiso("actualizar", Variables.APORTE_PATRONAL, g_strConexion, dgvAportePatronal), ts, tsmRegistro, dgvAportePatronal).PermisoUpdate Then Exit Sub
            ' Reads the key of the current row and doubles any single quote so the key fits inside
            ' the SQL literal; for example, a key a'b becomes a''b. If no row is current, the
            ' error goes to L0. The row found is used to prefill the name box before the dialog
            ' opens in edit mode.
            dtRst = f_dtDataTable("SELECT * FROM nom_aporte_patronal WHERE ide_patronal ='" & Replace(Convert.ToString(dgvAportePatronal("ide_patronal", dgvAportePatronal.CurrentRow.Index).Value), "'", "''") & "'", g_strConexion)
            If dtRst.Rows.Count > 0 Then
                .txtNombreAporte.Text = dtRst.Rows(0)("nom_patronal")
            End If
            g_blnEditando = True
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Call Llenar_Aporte_Patronal()
            End If
        End With
        ' Reloads the grid a second time, whatever result the dialog returned.
        Call Llenar_Aporte_Patronal()
        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.APORTE_PATRONAL, g_strConexion, dgvAportePatronal), ts, tsmRegistro, dgvAportePatronal).PermisoSelect Then
            Me.Close()
        End If
        Exit Sub
L0:
        Dim strError As String = ""
        f_blnError(strError)
    End Sub

    Private Sub tsmEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        On Error GoTo L0
        ' Returns early on an empty grid so that CurrentRow is never read when there is no row.
        If dgvAportePatronal.RowCount = 0 Then Exit Sub
        If Not f_ActBarraGeneral(f_Permiso("delete", Variables.APORTE_PATRONAL, g_strConexion, dgvAportePatronal), ts, tsmRegistro, dgvAportePatronal).PermisoDelete Then Exit Sub
        ' DefaultButton2 makes No the default answer, so pressing Enter does not delete.
        If MsgBox("Desea eliminar el registro seleccionado.", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, g_strApp) = MsgBoxResult.No Then Exit Sub
        ' The delete runs inside a transaction on cn and is committed before the row leaves the
        ' grid. If it fails, L0 rolls back through DeshacerTransaccion when f_blnError returns
        ' True.
        g_Tran = cn.BeginTransaction
        f_intSQL("DELETE FROM nom_aporte_patronal WHERE ide_patronal ='" & Replace(Convert.ToString(dgvAportePatronal("ide_patronal", dgvAportePatronal.CurrentRow.Index).Value), "'", "''") & "'", cn, g_Tran)
        g_Tran.Commit()
        dgvAportePatronal.Rows.RemoveAt(dgvAportePatronal.CurrentRow.Index)
        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.APORTE_PATRONAL, g_strConexion, dgvAportePatronal), ts, tsmRegistro, dgvAportePatronal).PermisoSelect Then
            Me.Close()
            Exit Sub
        End If
        Exit Sub
L0:
        Dim strError As String = ""
        If f_blnError(strError) Then DeshacerTransaccion(g_Tran)
    End Sub

    ''' <summary>
    ''' Closes the main form mdinomina, not only this window.
    ''' </summary>
    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        mdinomina.Close()
    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it is wired only by the AddHandler call in VisibleMenu for the
    ''' Cerrar button.
    ''' </summary>
    Private Sub tsmCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' After the select check, loads APORTE_PATRONAL.rpt from the Reportes folder next to the
    ''' executable. It applies m_strReporte as the record selection formula and shows frmReporteNet
    ''' modally. Load or display errors go to f_blnError.
    ''' </summary>
    Private Sub tsmImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.APORTE_PATRONAL, g_strConexion, dgvAportePatronal), ts, tsmRegistro, dgvAportePatronal).PermisoSelect Then
            Me.Close()
            Exit Sub
        End If
        On Error GoTo L0
        With frmReporteNet
            .g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\APORTE_PATRONAL.rpt")
            .g_Reporte.RecordSelectionFormula = m_strReporte
            Dim crTable As Rpt.DataDefinition
            crTable = .g_Reporte.DataDefinition
            crTable = Nothing
            .Text = "Auxulios"
            .ShowDialog()
        End With
        Exit Sub
L0:
        Dim strError As String = ""
        f_blnError(strError)
    End Sub

End Class
