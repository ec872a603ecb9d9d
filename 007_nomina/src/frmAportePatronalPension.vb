' Lists, per section and for the current payroll year, the employer pension contribution records
' stored in nom_aporte_patronal_pension, and lets the user add, edit and delete them. The
' constructor fills the section combo, and each selection change reloads the grid through
' Llenar_Aporte_Patronal. New and edit open the shared dialog frmAportePatronalPensionRegistro,
' setting the global g_blnEditando first and reloading the grid when the dialog returns OK.
' Toolbar buttons are built on activation and disposed on deactivation. Permissions from f_Permiso
' are checked again after every action, and the form closes as soon as select permission is
' missing.
Imports Microsoft.VisualBasic.FileIO
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.Shared
Imports System.Data
Imports System.Math
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Globalization 'libreria para las culturas
Imports FirebirdSql.Data.FirebirdClient

Public Class frmAportePatronalPension
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Set only at the end of frm_Shown, so Activated does not repeat the permission check until
    ''' Shown has run it once.
    ''' </summary>
    Private m_blnMostrado As Boolean
    Private m_strSQL As String
    Private m_strReporte As String
    ''' <summary>
    ''' One reference is reused for every button VisibleMenu creates, and clicks are wired with
    ''' AddHandler, so only the last button created stays in this field.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    Private tsbSep As ToolStripSeparator
    ''' <summary>
    ''' Hides the toolbar and disposes this form's buttons, so that the next activation can add a
    ''' fresh set without duplicates.
    ''' </summary>
    Private Sub frm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ts.Visible = False
        VisibleMenu(False)
    End Sub
    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ts.Visible = True
        VisibleMenu()
        If m_blnMostrado Then ' Validar permisos de consulta
            ' The With block adds nothing; the permission object goes to f_ActBarraGeneral, whose
            ' result decides whether the form stays open.
            Dim objPermiso As clsPermiso = f_Permiso("Seleccionar", Variables.APORTE_PATRONAL, g_strConexion, dgvAportePatronal)
            With objPermiso

                If f_ActBarraGeneral(objPermiso, ts, tsmRegistro, dgvAportePatronal).PermisoSelect = False Then
                    Close()
                End If
            End With
        End If
    End Sub
    ''' <summary>
    ''' If any step fails, On Error sends control to L0, but L0 is also reached on the normal path,
    ''' so f_blnError runs on every call and its result is ignored.
    ''' </summary>
    Private Sub Llenar_Aporte_Patronal()
        On Error GoTo L0
        ' Selecting index 0 raises SelectedIndexChanged, which calls this method again before the
        ' outer call continues; on an empty combo the assignment fails and control jumps to L0.
        If cboSeccion.SelectedIndex = -1 Then cboSeccion.SelectedIndex = 0

        ' Clearing the source first forces the grid to rebind to the newly built DataSet instead
        ' of keeping the old one.
        dgvAportePatronal.DataSource = Nothing
        With dgvAportePatronal
            ' The year is concatenated as is, while the section id from pg.ItemData has each
            ' apostrophe doubled, so an id such as A'B is sent as 'A''B'.
            .DataSource = f_dsDataSet("SELECT * FROM nom_aporte_patronal_pension " &
                                                  "WHERE año_patronal_pension ='" & g_intAño & "' AND " &
                                                  "ide_seccion ='" & Replace(pg.ItemData(cboSeccion), "'", "''") & "'",
                                                   "nom_aporte_patronal",
                                                   cn, Nothing)
            ' Must match the table name passed to f_dsDataSet, or the grid shows no rows.
            .DataMember = "nom_aporte_patronal"
            .Refresh()
        End With

        Dim objPermiso As clsPermiso = f_Permiso("Seleccionar", Variables.APORTE_PATRONAL, g_strConexion, dgvAportePatronal)
        With objPermiso
            If f_ActBarraGeneral(objPermiso, ts, tsmRegistro, dgvAportePatronal).PermisoSelect = False Then
                Close()
            End If
        End With
L0:
        Dim strError As String = ""
        f_blnError(strError)
    End Sub
    ''' <summary>
    ''' True builds New, Modify, Delete and Close buttons whose clicks go to the same handlers as
    ''' the menu items. False disposes buttons by name, and On Error Resume Next lets it carry on
    ''' past any name that has no matching item.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        On Error Resume Next
        With ts
            If Visible = True Then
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
            ' Runs in both branches, so the Exit menu item always has its image.
            tsmSalir.Image = My.Resources.Recursos.salir24
        End With
    End Sub

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With dgvAportePatronal
            ' Hides the id and year columns. Clearing AutoGenerateColumns stops the SELECT *
            ' binding from adding a column for every other field.
            .Columns("ide_patronal_pension").Visible = False
            .Columns("año_patronal_pension").Visible = False
            .AutoGenerateColumns = False
        End With
    End Sub

    Private Sub frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        ' On first display the check runs here instead of in Activated, because m_blnMostrado is
        ' still False there.
        Dim objPermiso As clsPermiso = f_Permiso("Seleccionar", Variables.APORTE_PATRONAL, g_strConexion, dgvAportePatronal)
        With objPermiso

            If f_ActBarraGeneral(objPermiso, ts, tsmRegistro, dgvAportePatronal).PermisoSelect = False Then
                Close()
            End If
        End With

        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True
    End Sub

    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ts.Visible = False
        ' Disposes the form on close, so a later opening needs a new instance.
        Me.Dispose()
    End Sub

    Private Sub tsmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        Dim objPermiso As clsPermiso = f_Permiso("Insertar", Variables.APORTE_PATRONAL, g_strConexion, dgvAportePatronal)
        With objPermiso
            If f_ActBarraGeneral(objPermiso, ts, tsmRegistro, dgvAportePatronal).PermisoInsert = True Then
                ' Set to False for a new record. The modify path sets it True before opening the
                ' same dialog.
                g_blnEditando = False
                ' The grid reloads only on OK; the permission recheck that follows runs either
                ' way.
                If frmAportePatronalPensionRegistro.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Llenar_Aporte_Patronal()
                End If

                objPermiso = f_Permiso("Seleccionar", Variables.APORTE_PATRONAL, g_strConexion, dgvAportePatronal)
                With objPermiso
                    If f_ActBarraGeneral(objPermiso, ts, tsmRegistro, dgvAportePatronal).PermisoSelect = False Then
                        Close()
                    End If
                End With
            End If
        End With

    End Sub

    Private Sub tsmModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        ' The same L0 pattern applies: f_blnError runs on success too.
        On Error GoTo L0
        Dim objPermiso As clsPermiso
        With frmAportePatronalPensionRegistro
            ' If update permission is denied, the method returns without opening the dialog or
            ' reloading.
            objPermiso = f_Permiso("actualizar", Variables.APORTE_PATRONAL, g_strConexion, dgvAportePatronal)
            With objPermiso
                If f_ActBarraGeneral(objPermiso, ts, tsmRegistro, dgvAportePatronal).PermisoUpdate = False Then
                    Exit Sub
                End If
            End With

            Dim dtModificar As DataTable
            Dim fila As Integer

            ' Reads the full record from the view by the id in the current grid row, with
            ' apostrophes doubled. With no current row, CurrentRow is Nothing and control jumps to
            ' L0.
            dtModificar = f_dtDataTable("SELECT * FROM view_nom_aporte_patronal_pension " &
                                        "WHERE ide_patronal_pension ='" & Replace(Convert.ToString(dgvAportePatronal.Item("ide_patronal_pension", dgvAportePatronal.CurrentRow.Index).Value), "'", "''") & "'", g_strConexion)

            ' When the view returns no row, the dialog opens with whatever its controls already
            ' hold, and the entity and depende combos stay enabled.
            If dtModificar.Rows.Count > 0 Then
                f_intEncontrarObjetoLista(.cboSeccion, dtModificar.Rows(0).Item("nom_seccion"))
                .cboEntidad.Text = dtModificar.Rows(0).Item("nom_tercero")
                ' The percentage shows four decimals and the value none, with separators from the
                ' current culture, for example 12.5 becomes 12.5000 and 1234567 becomes 1,234,567
                ' in an English culture.
                .txtPorcentajeAporte.Text = Format(dtModificar.Rows(0).Item("por_patronal_pension"), "N4")
                .txtValorAporte.Text = Format(dtModificar.Rows(0).Item("val_patronal_pension"), "N0")
                .txtCodigoPresupuesto.Text = dtModificar.Rows(0).Item("cod_cuenta_presupuesto")
                .txtCuentaPresupuesto.Text = dtModificar.Rows(0).Item("nom_cuenta_presupuesto")
                .txtCodigoDebitoCausacion.Text = dtModificar.Rows(0).Item("cod_cuenta_debito_causacion")
                .txtCuentaDebitoCausacion.Text = dtModificar.Rows(0).Item("nom_cuenta_debito_causacion")
                .txtCodigoCreditoCausacion.Text = dtModificar.Rows(0).Item("cod_cuenta_credito_causacion")
                .txtCuentaCreditoCausacion.Text = dtModificar.Rows(0).Item("nom_cuenta_credito_causacion")
                .txtCodigoBancoPago.Text = dtModificar.Rows(0).Item("cod_cuenta_banco_pago")
                .txtCuentaBancoPago.Text = dtModificar.Rows(0).Item("nom_cuenta_banco_pago")
                '---------------SELECCIONAR ITEMS EN COMBO
                For fila = 0 To .cboDepende.Items.Count - 1
                    ' Compares cod_depende with the stored value of each combo item and selects
                    ' the first match; if nothing matches, the selection stays as it was.
                    If dtModificar.Rows(0).Item("cod_depende") = pg.ItemData(.cboDepende, fila) Then
                        .cboDepende.SelectedIndex = fila
                        Exit For
                    End If
                Next

                ' Entity and depende are locked while editing, so only the other fields can
                ' change.
                .cboEntidad.Enabled = False
                .cboDepende.Enabled = False
            End If

            g_blnEditando = True
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Llenar_Aporte_Patronal()
            End If

        End With

        ' Reloads even when the dialog was cancelled, so after OK the grid loads twice.
        Llenar_Aporte_Patronal()

        objPermiso = f_Permiso("Seleccionar", Variables.APORTE_PATRONAL, g_strConexion, dgvAportePatronal)
        With objPermiso
            If f_ActBarraGeneral(objPermiso, ts, tsmRegistro, dgvAportePatronal).PermisoSelect = False Then
                Close()
            End If
        End With

L0:
        Dim strError As String = ""
        f_blnError(strError)

    End Sub

    Private Sub tsmEliminar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        On Error GoTo L0
        ' With an empty grid there is no row to delete.
        If dgvAportePatronal.RowCount = 0 Then Exit Sub


        Dim objPermiso As clsPermiso = f_Permiso("delete", Variables.APORTE_PATRONAL, g_strConexion, dgvAportePatronal)
        With objPermiso

            If f_ActBarraGeneral(objPermiso, ts, tsmRegistro, dgvAportePatronal).PermisoDelete = False Then
                Exit Sub
            End If
        End With

        ' DefaultButton2 makes No the default answer, so pressing Enter does not delete.
        If MsgBox("Desea eliminar el registro seleccionado.", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo + MsgBoxStyle.Question, g_strApp) = vbNo Then
            Exit Sub
        End If

        ' The delete runs inside g_Tran, so a failure before Commit can be rolled back at L0.
        g_Tran = cn.BeginTransaction

        SqlS.f_intSQL("DELETE FROM nom_aporte_patronal_pension " &
                      "WHERE ide_patronal_pension ='" & Replace(Convert.ToString(dgvAportePatronal.Item("ide_patronal_pension", dgvAportePatronal.CurrentRow.Index).Value), "'", "''") & "'", cn, g_Tran)

        g_Tran.Commit()

        ' Removes the row from the grid instead of reloading the whole section.
        dgvAportePatronal.Rows.RemoveAt(dgvAportePatronal.CurrentRow.Index)

        objPermiso = f_Permiso("Seleccionar", Variables.APORTE_PATRONAL, g_strConexion, dgvAportePatronal)
        With objPermiso
            If f_ActBarraGeneral(objPermiso, ts, tsmRegistro, dgvAportePatronal).PermisoSelect = False Then
                Close()
                Exit Sub
            End If
        End With

' Reached after a normal run as well; the transaction is undone only when f_blnError reports an
' error.
L0:
        Dim strError As String = ""
        If f_blnError(strError) = True Then
            DeshacerTransaccion(g_Tran)
        End If

    End Sub

    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        ' Closes mdinomina rather than only this form.
        mdinomina.Close()
    End Sub

    ''' <summary>
    ''' Wired only through AddHandler in VisibleMenu, which is why it has no Handles clause.
    ''' </summary>
    Private Sub tsmCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub tsmImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim objPermiso As clsPermiso = f_Permiso("Seleccionar", Variables.APORTE_PATRONAL, g_strConexion, dgvAportePatronal)
        With objPermiso

            If f_ActBarraGeneral(objPermiso, ts, tsmRegistro, dgvAportePatronal).PermisoSelect = False Then
                Close()
            Else
                On Error GoTo L0
                With frmReporteNet
                    ' Loads the report file from the Reportes folder next to the application and
                    ' filters it with the selection formula held in m_strReporte.
                    .g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\APORTE_PATRONAL.rpt")
                    .g_Reporte.RecordSelectionFormula = m_strReporte

                    Dim report As CrystalDecisions.CrystalReports.Engine.DataDefinition = .g_Reporte.DataDefinition

                    .Text = "Auxulios"
                    .ShowDialog()
                End With

L0:
                Dim strError As String = ""
                f_blnError(strError)
            End If

        End With

    End Sub

    Public Sub New()
        ' The combo is filled from nom_nomina_seccion after InitializeComponent has created it.
        ' Llenar_Aporte_Patronal later reads each item's id through pg.ItemData to filter the
        ' query by ide_seccion.
        Me.InitializeComponent()

        SqlS.LlenarObjeto("nom_nomina_seccion",
                          "nom_seccion",
                          "ide_seccion", "",
                          "nom_seccion",
                          cboSeccion,
                          g_strConexion, -1)

    End Sub

    Private Sub cboSeccion_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSeccion.SelectedIndexChanged
        ' Every selection change, including the one Llenar_Aporte_Patronal itself makes, reloads
        ' the grid for the chosen section.
        Llenar_Aporte_Patronal()
    End Sub
End Class
