' Lists one year's payroll contribution records (aportes parafiscales) for a chosen section in a
' grid, and lets the user add, edit or delete them. A separate register dialog does the add and
' edit work. After each action the grid is reloaded or trimmed, and the Select permission is
' checked again, closing the form if it is now denied. Toolbar buttons are created on each
' activation and disposed on each deactivation, so only the active form shows its buttons. Every
' grid query filters on the global year g_intAño and the section picked in cboSeccion.
Option Explicit On

Public Class frmAporteParafiscal

    ''' <summary>
    ''' Set at the end of frm_Shown, so frm_Activated only rechecks permissions on activations after
    ''' the first display, which Shown already covers.
    ''' </summary>
    Private m_blnMostrado As Boolean
    Private m_strSQL, m_strReporte As String
    ''' <summary>
    ''' Reused as a scratch reference: each button built in VisibleMenu is assigned here in turn, so
    ''' afterwards it holds only the last one, tsbCerrar.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    Private tsbSep As ToolStripSeparator

    ''' <summary>
    ''' Removes this form's buttons from ts; frm_Activated rebuilds them, so the buttons don't pile
    ''' up across repeated switches.
    ''' </summary>
    Private Sub frm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ts.Visible = False
        VisibleMenu(False)
    End Sub

    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ts.Visible = True
        VisibleMenu()
        ' Skipped on the first activation, which comes before Shown has run its own check.
        If m_blnMostrado Then
            Dim Permiso As clsPermiso

            Permiso = f_Permiso("Seleccionar", Variables.APORTE_PARAFISCAL, g_strConexion, dgvAporteParafiscal)
            With Permiso
                If Not f_ActBarraGeneral(Permiso, ts, tsmRegistro, dgvAporteParafiscal).PermisoSelect Then Me.Close()
            End With
            Permiso = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Rebinds the grid to the records matching the current year and the selected section, then
    ''' re-evaluates the toolbar permissions.
    ''' </summary>
    Private Sub Llenar_Aporte_Parafiscal()

        Dim Permiso As clsPermiso
        On Error GoTo MANEJADOR_ERRORES

        ' With no selection, ItemData would have no item to read, so the first section is forced
        ' before the query is built.
        If Me.cboSeccion.SelectedIndex = -1 Then Me.cboSeccion.SelectedIndex = 0

        ' Clearing the DataSource first makes the grid drop its old binding before the new DataSet
        ' and DataMember are set.
        Me.dgvAporteParafiscal.DataSource = Nothing

        With Me.dgvAporteParafiscal
            ' The filter is built as text from g_intAño and the ItemData value of the selected
            ' section, both quoted as strings.
            .DataSource = f_dsDataSet("SELECT * FROM nom_aporte_parafiscal WHERE año_parafiscal ='" & g_intAño & "' AND ide_seccion ='" & ItemData(Me.cboSeccion) & "'", "nom_aporte_parafiscal", cn, Nothing)
            .DataMember = "nom_aporte_parafiscal"
            .Refresh()
        End With

        Permiso = f_Permiso("Seleccionar", Variables.APORTE_PARAFISCAL, g_strConexion, dgvAporteParafiscal)
        With Permiso
            If Not f_ActBarraGeneral(Permiso, ts, tsmRegistro, dgvAporteParafiscal).PermisoSelect Then Me.Close()
        End With
        Permiso = Nothing

' There is no Exit Sub before this label, so this block also runs after a normal finish.
MANEJADOR_ERRORES:
        Dim strDescError As String = ""
        f_blnError(strDescError)
    End Sub

    ''' <summary>
    ''' Visible=True adds the New, Modify, Delete and Close buttons with their separators to ts;
    ''' False disposes items by name.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        ' Lets each step continue when a lookup or disposal fails, for example when an item named
        ' in the removal list is not on the strip.
        On Error Resume Next


        With ts
            If Visible Then 'Carga los menus
                tsb = New ToolStripButton
                tsb.Name = "tsbNuevo"
                tsb.Text = "Nuevo"
                tsb.Image = My.Resources.Recursos.nuevo24
                ' Each button is wired to the same routine as its menu item, so the two paths
                ' behave alike.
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

            Else 'Elimina los menus
                ' Items are looked up by the Name strings given when they were created above.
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
            ' Runs in both branches, so the Exit menu item keeps its image whichever way the
            ' toolbar changed.
            tsmSalir.Image = My.Resources.Recursos.salir24
        End With


    End Sub


    ''' <summary>
    ''' Hides the key and year columns, which are the same year for every row. Turning off
    ''' AutoGenerateColumns keeps later rebinding from adding columns that are not in the designer.
    ''' </summary>
    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        With Me.dgvAporteParafiscal
            .Columns("ide_parafiscal").Visible = False
            .Columns("año_parafiscal").Visible = False
            .AutoGenerateColumns = False
        End With
    End Sub

    ''' <summary>
    ''' Runs the first permission check. It then marks the form as shown, so later activations
    ''' recheck too.
    ''' </summary>
    Private Sub frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim Permiso As clsPermiso

        Permiso = f_Permiso("Seleccionar", Variables.APORTE_PARAFISCAL, g_strConexion, dgvAporteParafiscal)
        With Permiso
            If Not f_ActBarraGeneral(Permiso, ts, tsmRegistro, dgvAporteParafiscal).PermisoSelect Then Me.Close()
        End With
        Permiso = Nothing

        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True
    End Sub

    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ts.Visible = False
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Opens the register dialog for a new record, but only if Insert is allowed.
    ''' </summary>
    Private Sub tsmNuevo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        Dim Permiso As clsPermiso

        Permiso = f_Permiso("Insertar", Variables.APORTE_PARAFISCAL, g_strConexion, dgvAporteParafiscal)
        With Permiso
            If f_ActBarraGeneral(Permiso, ts, tsmRegistro, dgvAporteParafiscal).PermisoInsert Then
                ' Set False here and True in tsmModificar before the same dialog is shown.
                g_blnEditando = False
                ' The grid is reloaded only when the dialog returns OK.
                If frmAporteParafiscalRegistro.ShowDialog() = Windows.Forms.DialogResult.OK Then Llenar_Aporte_Parafiscal()
                Permiso = f_Permiso("Seleccionar", Variables.APORTE_PARAFISCAL, g_strConexion, dgvAporteParafiscal)
                With Permiso
                    If Not f_ActBarraGeneral(Permiso, ts, tsmRegistro, dgvAporteParafiscal).PermisoSelect Then Me.Close()
                End With
                Permiso = Nothing
            End If
        End With
        Permiso = Nothing
    End Sub

    ''' <summary>
    ''' Loads the selected record by ide_parafiscal into the register dialog, shows it in edit mode,
    ''' then reloads the grid.
    ''' </summary>
    Private Sub tsmModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        Dim Permiso As clsPermiso
        Dim dtRegistro As DataTable
        On Error GoTo MANEJADOR_ERRORES

        With frmAporteParafiscalRegistro

            Permiso = f_Permiso("actualizar", Variables.APORTE_PARAFISCAL, g_strConexion, dgvAporteParafiscal)

            With Permiso
                ' Denied Update leaves the form open, unlike a denied Select, which closes it.
                If Not f_ActBarraGeneral(Permiso, ts, tsmRegistro, dgvAporteParafiscal).PermisoUpdate Then Exit Sub
            End With
            Permiso = Nothing

            ' Reads the key from the current row of the grid; the lookup is a fresh query, not the
            ' grid's cached row.
            dtRegistro = f_dtDataTable("SELECT * FROM nom_aporte_parafiscal WHERE ide_parafiscal ='" & dgvAporteParafiscal.Item("ide_parafiscal", dgvAporteParafiscal.CurrentRow.Index).Value & "'", g_strConexion)

            With dtRegistro
                If .Rows.Count > 0 Then
                    ' The record holds only ide_seccion, so the section name is fetched from
                    ' nom_nomina_seccion and used to position the dialog's cboSeccion.
                    f_intEncontrarObjetoLista(frmAporteParafiscalRegistro.cboSeccion, f_strCampo("nom_nomina_seccion", "nom_seccion", "ide_seccion ='" & .Rows(0).Item("ide_seccion") & "'", g_strConexion))
                    frmAporteParafiscalRegistro.txtNombreParafiscal.Text = .Rows(0).Item("nom_parafiscal")
                    ' Shown without decimals and with grouping; for example, 1234.5 becomes 1,235
                    ' under a culture that groups with commas.
                    frmAporteParafiscalRegistro.txtValorParafiscal.Text = Format(f_Val(.Rows(0).Item("val_parafiscal")), "N0")
                    ' Keeps four decimals, so 0.04 displays as 0.0400 (decimal mark per culture).
                    frmAporteParafiscalRegistro.txtPorcentajeParafiscal.Text = Format(f_Val(.Rows(0).Item("por_parafiscal")), "N4")
                    frmAporteParafiscalRegistro.txtCodigoPresupuesto.Text = .Rows(0).Item("cod_cuenta_presupuesto")
                    frmAporteParafiscalRegistro.txtCuentaPresupuesto.Text = .Rows(0).Item("nom_cuenta_presupuesto")
                    frmAporteParafiscalRegistro.txtCodigoDebitoCausacion.Text = .Rows(0).Item("cod_cuenta_debito_causacion")
                    frmAporteParafiscalRegistro.txtCuentaDebitoCausacion.Text = .Rows(0).Item("nom_cuenta_debito_causacion")
                    frmAporteParafiscalRegistro.txtCodigoCreditoCausacion.Text = .Rows(0).Item("cod_cuenta_credito_causacion")
                    frmAporteParafiscalRegistro.txtCuentaCreditoCausacion.Text = .Rows(0).Item("nom_cuenta_credito_causacion")
                    frmAporteParafiscalRegistro.txtCodigoBancoPago.Text = .Rows(0).Item("cod_cuenta_banco_pago")
                    frmAporteParafiscalRegistro.txtCuentaBancoPago.Text = .Rows(0).Item("nom_cuenta_banco_pago")
                    frmAporteParafiscalRegistro.txtCodigoDebitoCausacionniif.Text = .Rows(0).Item("cod_cuenta_debito_causacion_niif")
                    frmAporteParafiscalRegistro.txtCuentaDebitoCausacionniif.Text = .Rows(0).Item("nom_cuenta_debito_causacion_niif")
                    frmAporteParafiscalRegistro.txtCodigoCreditoCausacionniif.Text = .Rows(0).Item("cod_cuenta_credito_causacion_niif")
                    frmAporteParafiscalRegistro.txtCuentaCreditoCausacionniif.Text = .Rows(0).Item("nom_cuenta_credito_causacion_niif")
                    frmAporteParafiscalRegistro.txtCodigoBancoPagoniif.Text = .Rows(0).Item("cod_cuenta_banco_pago_niif")
                    frmAporteParafiscalRegistro.txtCuentaBancoPagoniif.Text = .Rows(0).Item("nom_cuenta_banco_pago_niif")
                    frmAporteParafiscalRegistro.txtCodigo.Text = .Rows(0).Item("cod_tercero")
                    frmAporteParafiscalRegistro.txtIdentificacion.Text = .Rows(0).Item("nit_tercero")
                    frmAporteParafiscalRegistro.txtNombre.Text = .Rows(0).Item("nom_tercero")
                    ' Positions cboDepende by the stored cod_depende, passing 0 as the third
                    ' argument.
                    f_intEncontrarObjetoLista(frmAporteParafiscalRegistro.cboDepende, .Rows(0).Item("cod_depende"), 0)
                End If
            End With

            g_blnEditando = True

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then Llenar_Aporte_Parafiscal()
        End With

        Llenar_Aporte_Parafiscal()

        Permiso = f_Permiso("Seleccionar", Variables.APORTE_PARAFISCAL, g_strConexion, dgvAporteParafiscal)
        With Permiso
            If Not f_ActBarraGeneral(Permiso, ts, tsmRegistro, dgvAporteParafiscal).PermisoSelect Then Me.Close()
        End With
        Permiso = Nothing

MANEJADOR_ERRORES:
        Dim strDescError As String = ""
        f_blnError(strDescError)
    End Sub

    ''' <summary>
    ''' Deletes the current row's record inside a transaction after a Yes/No confirmation, then
    ''' removes it from the grid without requerying.
    ''' </summary>
    Private Sub tsmEliminar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        On Error GoTo MANEJADOR_ERRORES

        Dim Permiso As clsPermiso

        ' An empty grid has no current row to read the key from.
        If dgvAporteParafiscal.RowCount = 0 Then Exit Sub

        Permiso = f_Permiso("delete", Variables.APORTE_PARAFISCAL, g_strConexion, dgvAporteParafiscal)
        With Permiso
            If Not f_ActBarraGeneral(Permiso, ts, tsmRegistro, dgvAporteParafiscal).PermisoDelete Then Exit Sub
        End With
        Permiso = Nothing

        ' DefaultButton2 makes No the default, so pressing Enter cancels.
        If MsgBox("Desea eliminar el registro seleccionado.", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, g_strApp) = MsgBoxResult.No Then Exit Sub
        ' The transaction is global, so the error block can roll back the same one through
        ' DeshacerTransaccion.
        g_Tran = cn.BeginTransaction

        f_intSQL("DELETE FROM nom_aporte_parafiscal WHERE ide_parafiscal ='" & dgvAporteParafiscal.Item("ide_parafiscal", dgvAporteParafiscal.CurrentRow.Index).Value & "'", cn, g_Tran)
        g_Tran.Commit()

        ' Only the visible row is removed; the rest of the binding is left as is.
        dgvAporteParafiscal.Rows.RemoveAt(dgvAporteParafiscal.CurrentRow.Index)

        Permiso = f_Permiso("Seleccionar", Variables.APORTE_PARAFISCAL, g_strConexion, dgvAporteParafiscal)
        With Permiso
            If Not f_ActBarraGeneral(Permiso, ts, tsmRegistro, dgvAporteParafiscal).PermisoSelect Then Me.Close() : Exit Sub
        End With
        Permiso = Nothing

MANEJADOR_ERRORES:
        Dim strDescError As String = ""
        ' The rollback runs only when f_blnError returns True.
        If f_blnError(strDescError) Then
            Call DeshacerTransaccion(g_Tran)
        End If
    End Sub

    ''' <summary>
    ''' Closes the main window mdinomina, not just this form.
    ''' </summary>
    Private Sub tsmSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        mdinomina.Close()
    End Sub

    ''' <summary>
    ''' Attached by AddHandler to the tsbCerrar button in VisibleMenu, since it has no Handles
    ''' clause.
    ''' </summary>
    Private Sub tsmCerrar_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Shows APORTE_PARAFISCAL.rpt in frmReporteNet after the Select permission is confirmed.
    ''' </summary>
    Private Sub tsmImprimir_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Permiso As clsPermiso

        Permiso = f_Permiso("Seleccionar", Variables.APORTE_PARAFISCAL, g_strConexion, dgvAporteParafiscal)
        With Permiso
            If Not f_ActBarraGeneral(Permiso, ts, tsmRegistro, dgvAporteParafiscal).PermisoSelect Then Me.Close() : Exit Sub
        End With
        Permiso = Nothing

        On Error GoTo MANEJADOR_ERRORES

        With frmReporteNet
            ' The report path is relative to the executable's folder, under Reportes.
            .g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\" & "APORTE_PARAFISCAL.rpt")
            ' The report's record filter comes from m_strReporte.
            .g_Reporte.RecordSelectionFormula = m_strReporte
            Dim Reporte As CrystalDecisions.CrystalReports.Engine.DataDefinition = .g_Reporte.DataDefinition
            .Text = "Auxulios"
            .ShowDialog()
        End With

MANEJADOR_ERRORES:
        Dim strDescError As String = ""
        f_blnError(strDescError)
    End Sub

    ''' <summary>
    ''' Every change of section, including the one set in Llenar_Aporte_Parafiscal, reloads the
    ''' grid.
    ''' </summary>
    Private Sub cboSeccion_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSeccion.SelectedIndexChanged
        Llenar_Aporte_Parafiscal()
    End Sub

    Public Sub New()
        InitializeComponent()

        ' Fills cboSeccion from nom_nomina_seccion, filtered on ide_clase_nomina, with nom_seccion
        ' shown and ide_seccion as item data. ItemData later reads that value back for queries.
        Call SqlS.LlenarObjeto("nom_nomina_seccion", "nom_seccion", "ide_seccion", "ide_clase_nomina ='" & 1 & "'", "nom_seccion", Me.cboSeccion, g_strConexion, -1)
    End Sub

End Class
