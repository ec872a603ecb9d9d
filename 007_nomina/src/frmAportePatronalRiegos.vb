' Shows the employer contribution records (nom_aporte_patronal_arp) for the current payroll year
' and the selected section in a grid, and lets the user add, edit or delete them. Activating the
' form adds buttons to ts and deactivating removes them, so each button is created fresh every
' time the form gets focus. Every action first asks f_ActBarraGeneral for the matching permission
' flag, and afterwards checks the select permission again, closing the form when it is lost. Add
' and edit open frmAportePatronalRiegosRegistro with Variables.g_blnEditando set, and the grid is
' reloaded through Llenar_Aporte_Patronal once the dialog closes.
Imports System.Windows.Forms

Public Class frmAportePatronalRiegos

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set to True only at the end of frm_Shown, so frm_Activated skips its permission check on the
    ''' first activation, which frm_Shown already covers.
    ''' </summary>
    Private m_blnMostrado As Boolean
    Private m_strSQL As String
    ''' <summary>
    ''' Passed as the record selection formula of the report opened by tsmImprimir_Click.
    ''' </summary>
    Private m_strReporte As String
    ''' <summary>
    ''' Reassigned for each button VisibleMenu builds; click handlers are attached with AddHandler,
    ''' so every button keeps its own handler after the field moves on to the next one.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    Private tsbSep As ToolStripSeparator


    ''' <summary>
    ''' Hiding ts and disposing the buttons here pairs with frm_Activated, which creates them again;
    ''' without this, each activation would add another set.
    ''' </summary>
    Private Sub frm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ts.Visible = False
        VisibleMenu(False)
    End Sub

    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ts.Visible = True
        VisibleMenu(True)

        If m_blnMostrado Then
            If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.APORTE_PATRONAL, g_strConexion, dgvAportePatronal), ts, tsmRegistro, dgvAportePatronal).PermisoSelect = False Then
                Me.Close()
            End If
        End If

    End Sub



    ''' <summary>
    ''' Rebinds the grid to the records of year g_intAño and the section selected in cboSeccion,
    ''' then checks the select permission again.
    ''' </summary>
    Private Sub Llenar_Aporte_Patronal()
        On Error GoTo L0


        ' Setting the index from -1 to 0 raises cboSeccion_SelectedIndexChanged, which runs this
        ' method once more before it continues. On an empty combo this assignment fails and
        ' control jumps to L0.
        If cboSeccion.SelectedIndex = -1 Then
            cboSeccion.SelectedIndex = 0
        End If

        ' Clearing the source first makes the grid drop the old binding before the new DataSet and
        ' DataMember are set.
        dgvAportePatronal.DataSource = Nothing
        With dgvAportePatronal
            .DataSource = f_dsDataSet("SELECT * FROM nom_aporte_patronal_arp WHERE año_patronal_arp ='" & g_intAño & "' AND ide_seccion ='" & pg.ItemData(cboSeccion) & "'", "nom_aporte_patronal", Variables.cn, Nothing)
            .DataMember = "nom_aporte_patronal"
            .Refresh()
        End With

        If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.APORTE_PATRONAL, g_strConexion, dgvAportePatronal), ts, tsmRegistro, dgvAportePatronal).PermisoSelect = False Then
            Me.Close()
        End If


' No Exit Sub comes before this label, so f_blnError runs after a normal load as well as after an
' error.
L0:
        f_blnError()
    End Sub

    ''' <summary>
    ''' On Error Resume Next lets each lookup, creation or Dispose below go ahead even when an
    ''' earlier one raises an error.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        On Error Resume Next

        With ts
            ' Adds, in order: Nuevo, separator tsbSep1, Modificar, Eliminar, separator tsbSep4,
            ' Cerrar. That is four buttons and two separators, each wired to the same handler as
            ' its menu item.
            If Visible Then

                ' Registro
                tsb = New ToolStripButton
                With tsb
                    .Name = "tsbNuevo"
                    .Text = "Nuevo"
                    .Image = My.Resources.Recursos.nuevo24
                    AddHandler .Click, AddressOf tsmNuevo_Click
                End With
                .Items.Add(tsb)

                ' The matching menu items are given the same images as their buttons.
                tsmNuevo.Image = My.Resources.Recursos.nuevo24

                tsbSep = New ToolStripSeparator
                With tsbSep
                    .Name = "tsbSep1"
                End With
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                With tsb
                    .Name = "tsbModificar"
                    .Text = "Modificar"
                    .Image = My.Resources.Recursos.modificar24
                    AddHandler .Click, AddressOf tsmModificar_Click
                End With
                .Items.Add(tsb)

                tsmModificar.Image = My.Resources.Recursos.modificar24

                tsb = New ToolStripButton
                With tsb
                    .Name = "tsbEliminar"
                    .Text = "Eliminar"
                    .Image = My.Resources.Recursos.eliminar24
                    AddHandler .Click, AddressOf tsmEliminar_Click
                End With
                .Items.Add(tsb)
                tsmEliminar.Image = My.Resources.Recursos.eliminar24


                tsbSep = New ToolStripSeparator
                With tsbSep
                    .Name = "tsbSep4"
                End With
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                With tsb
                    .Name = "tsbCerrar"
                    .Text = "Cerrar"
                    .Image = My.Resources.Recursos.cerrar24
                    AddHandler .Click, AddressOf tsmCerrar_Click
                End With
                .Items.Add(tsb)

            Else

                ' Items are looked up by the Name set when they were created; disposing them
                ' removes them from ts before the next activation builds them again.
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

    ''' <summary>
    ''' The hidden id and year columns must already exist from the designer. Turning
    ''' AutoGenerateColumns off keeps later rebinds in Llenar_Aporte_Patronal from adding columns.
    ''' </summary>
    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        With Me.dgvAportePatronal

            .Columns("ide_patronal_arp").Visible = False
            .Columns("año_patronal_arp").Visible = False
            .AutoGenerateColumns = False

        End With

    End Sub

    ''' <summary>
    ''' Shown runs after the first Activated. Setting m_blnMostrado here turns on the permission
    ''' check for later activations.
    ''' </summary>
    Private Sub frm_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.APORTE_PATRONAL, g_strConexion, dgvAportePatronal), ts, tsmRegistro, dgvAportePatronal).PermisoSelect = False Then
            Me.Close()
        End If

        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True

    End Sub

    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ts.Visible = False
        ' Disposes the form as soon as it closes, so each opening needs a new instance.
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Setting g_blnEditando to False opens the shared registration form in insert mode. The grid
    ''' is reloaded only when that dialog returns OK.
    ''' </summary>
    Private Sub tsmNuevo_Click(sender As Object, e As EventArgs) Handles tsmNuevo.Click
        If f_ActBarraGeneral(f_Permiso("Insertar", Variables.APORTE_PATRONAL, g_strConexion, dgvAportePatronal), ts, tsmRegistro, dgvAportePatronal).PermisoInsert Then
            Variables.g_blnEditando = False

            If frmAportePatronalRiegosRegistro.ShowDialog = DialogResult.OK Then
                Llenar_Aporte_Patronal()
            End If

            If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.APORTE_PATRONAL, g_strConexion, dgvAportePatronal), ts, tsmRegistro, dgvAportePatronal).PermisoSelect = False Then
                Me.Close()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Copies the selected record from view_nom_aporte_patronal_arp into a new registration form
    ''' and opens it in edit mode.
    ''' </summary>
    Private Sub tsmModificar_Click(sender As Object, e As EventArgs) Handles tsmModificar.Click
        On Error GoTo L0

        Dim frm As New frmAportePatronalRiegosRegistro
        Dim dtDatos As DataTable
        Dim i As Integer

        If f_ActBarraGeneral(f_Permiso("actualizar", Variables.APORTE_PATRONAL, g_strConexion, dgvAportePatronal), ts, tsmRegistro, dgvAportePatronal).PermisoUpdate = False Then
            Exit Sub
        End If
        ' Uses the hidden ide_patronal_arp column of the current row; when the grid has no current
        ' row this fails and control goes to L0.
        dtDatos = f_dtDataTable("SELECT * FROM view_nom_aporte_patronal_arp WHERE ide_patronal_arp ='" & dgvAportePatronal.Item("ide_patronal_arp", dgvAportePatronal.CurrentRow.Index).Value & "'", g_strConexion)


        ' When the view returns no row, the dialog still opens, with its fields left empty.
        If dtDatos.Rows.Count > 0 Then
            f_intEncontrarObjetoLista(frm.cboSeccion, dtDatos.Rows(0)("nom_seccion"))
            frm.cboEntidad.Text = dtDatos.Rows(0)("nom_tercero")

            ' Formats use the current culture, e.g. 0.5 becomes 0.5000 with N4 and 1234567 becomes
            ' 1,234,567 with N0.
            frm.txtPorcentajeAporte.Text = Format(dtDatos.Rows(0)("por_patronal_arp"), "N4")
            frm.txtValorAporte.Text = Format(dtDatos.Rows(0)("val_patronal_arp"), "N0")

            frm.txtCodigoPresupuesto.Text = dtDatos.Rows(0)("cod_cuenta_presupuesto")
            frm.txtCuentaPresupuesto.Text = dtDatos.Rows(0)("nom_cuenta_presupuesto")

            frm.txtCodigoDebitoCausacion.Text = dtDatos.Rows(0)("cod_cuenta_debito_causacion")
            frm.txtCuentaDebitoCausacion.Text = dtDatos.Rows(0)("nom_cuenta_debito_causacion")

            frm.txtCodigoCreditoCausacion.Text = dtDatos.Rows(0)("cod_cuenta_credito_causacion")
            frm.txtCuentaCreditoCausacion.Text = dtDatos.Rows(0)("nom_cuenta_credito_causacion")

            frm.txtCodigoBancoPago.Text = dtDatos.Rows(0)("cod_cuenta_banco_pago")
            frm.txtCuentaBancoPago.Text = dtDatos.Rows(0)("nom_cuenta_banco_pago")

            frm.txtCodigoDebitoCausacionniif.Text = dtDatos.Rows(0)("cod_cuenta_debito_causacion_niif")
            frm.txtCuentaDebitoCausacionniif.Text = dtDatos.Rows(0)("nom_cuenta_debito_causacion_niif")

            frm.txtCodigoCreditoCausacionniif.Text = dtDatos.Rows(0)("cod_cuenta_credito_causacion_niif")
            frm.txtCuentaCreditoCausacionniif.Text = dtDatos.Rows(0)("nom_cuenta_credito_causacion_niif")

            frm.txtCodigoBancoPagoniif.Text = dtDatos.Rows(0)("cod_cuenta_banco_pago_niif")
            frm.txtCuentaBancoPagoniif.Text = dtDatos.Rows(0)("nom_cuenta_banco_pago_niif")


            ' Finds the first item whose ItemData equals cod_depende. When none matches, the
            ' selection is left as it is.
            For i = 0 To frm.cboDepende.Items.Count - 1
                If dtDatos.Rows(0)("cod_depende") = pg.ItemData(frm.cboDepende, i) Then
                    frm.cboDepende.SelectedIndex = i
                    Exit For
                End If
            Next

            ' Entity and dependency stay locked while editing; only the other fields can change.
            frm.cboEntidad.Enabled = False
            frm.cboDepende.Enabled = False

        End If

        Variables.g_blnEditando = True

        If frm.ShowDialog() = DialogResult.OK Then
            Call Llenar_Aporte_Patronal()
        End If

        frm.Dispose()

        ' Runs whatever the dialog returns, so the grid is refreshed even after Cancel.
        Call Llenar_Aporte_Patronal()

        If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.APORTE_PATRONAL, g_strConexion, dgvAportePatronal), ts, tsmRegistro, dgvAportePatronal).PermisoSelect = False Then
            Me.Close()
        End If

L0:
        f_blnError()

    End Sub

    Private Sub tsmEliminar_Click(sender As Object, e As EventArgs) Handles tsmEliminar.Click
        On Error GoTo L0

        ' An empty grid has no current row, so the method stops before looking up the id.
        If dgvAportePatronal.RowCount = 0 Then Exit Sub

        If f_ActBarraGeneral(f_Permiso("delete", Variables.APORTE_PATRONAL, g_strConexion, dgvAportePatronal), ts, tsmRegistro, dgvAportePatronal).PermisoDelete = False Then
            Exit Sub
        End If


        ' vbDefaultButton2 makes No the default answer.
        If MsgBox("Desea eliminar el registro seleccionado.", vbQuestion + vbYesNo + vbDefaultButton2, Variables.g_strApp) = vbNo Then
            Exit Sub
        End If

        ' The transaction is kept in Variables.g_Tran so the handler at L0 can pass it to
        ' DeshacerTransaccion if the delete fails.
        Variables.g_Tran = Variables.cn.BeginTransaction
        f_intSQL("DELETE FROM nom_aporte_patronal_arp WHERE ide_patronal_arp ='" & dgvAportePatronal.Item("ide_patronal_arp", dgvAportePatronal.CurrentRow.Index).Value & "'", Variables.cn, Variables.g_Tran)
        Variables.g_Tran.Commit()

        ' The row is removed from the grid directly rather than by reloading from the database.
        dgvAportePatronal.Rows.RemoveAt(Me.dgvAportePatronal.CurrentRow.Index)

        If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.APORTE_PATRONAL, g_strConexion, dgvAportePatronal), ts, tsmRegistro, dgvAportePatronal).PermisoSelect = False Then
            Me.Close()
        End If


        ' Keeps a successful delete from reaching the error handler.
        Exit Sub

L0:
        ' Rolls back only when f_blnError returns True.
        If f_blnError() = True Then

            DeshacerTransaccion(Variables.g_Tran)

        End If

    End Sub

    Private Sub tsmSalir_Click(sender As System.Object, e As System.EventArgs) Handles tsmSalir.Click
        mdinomina.Close()
    End Sub

    ''' <summary>
    ''' Attached to the Cerrar button by AddHandler in VisibleMenu, not by Handles.
    ''' </summary>
    Private Sub tsmCerrar_Click(sender As System.Object, e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub tsmImprimir_Click(sender As System.Object, e As System.EventArgs)

        If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.APORTE_PATRONAL, g_strConexion, dgvAportePatronal), ts, tsmRegistro, dgvAportePatronal).PermisoSelect = False Then
            Me.Close()
        Else

            ' Placed after the permission check, so only errors raised while loading or showing
            ' the report go to L0.
            On Error GoTo L0

            With frmReporteNet
                ' Loads APORTE_PATRONAL.rpt from the Reportes folder under the application
                ' directory.
                .g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\APORTE_PATRONAL.rpt")
                .g_Reporte.RecordSelectionFormula = m_strReporte


                Dim repOp As CrystalDecisions.CrystalReports.Engine.DataDefinition
                repOp = .g_Reporte.DataDefinition
                .Text = "Auxulios"

                .ShowDialog()

            End With

L0:
            f_blnError()

        End If

    End Sub

    ''' <summary>
    ''' Each change of section reloads the grid for that section.
    ''' </summary>
    Private Sub cboSeccion_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSeccion.SelectedIndexChanged
        Call Llenar_Aporte_Patronal()
    End Sub

    ''' <summary>
    ''' Fills cboSeccion from nom_nomina_seccion, limited to ide_clase_nomina 1, before the form is
    ''' first shown.
    ''' </summary>
    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        LlenarObjeto("nom_nomina_seccion", "nom_seccion", "ide_seccion", "ide_clase_nomina ='" & 1 & "'", "nom_seccion", cboSeccion, Variables.g_strConexion, -1)

    End Sub

End Class
