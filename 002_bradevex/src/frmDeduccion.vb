''' <summary>
''' Lists the payroll deductions of year g_intAño from nom_deduccion in dgvDeduccion and lets the
''' user add, edit or delete them through frmDeduccionRegistro. Each action first asks f_Permiso for
''' the matching right and passes the result to f_ActBarraGeneral with the shared toolbar ts and
''' menu tsmRegistro. After an action, the select right is checked again and the form closes if that
''' right is gone. Toolbar buttons are created when the form activates and disposed when it
''' deactivates, so the shared strip carries only this form's buttons while it has focus.
''' m_blnMostrado holds back the Activated permission check until Shown has made the first one.
''' </summary>
Public Class frmDeduccion
    'Formulario

    Dim m_blnMostrado As Boolean

    'Variables para los registros
    Dim m_strSQL As String

    'Para el reporte
    Dim m_strReporte As String

    'Para el menu
    Private WithEvents tsb As ToolStripButton
    ''' <summary>
    ''' One separator field is reused for every separator, so the Name given to each is what lets
    ''' VisibleMenu find it again for disposal.
    ''' </summary>
    Dim tsbSep As ToolStripSeparator
    'Fin Menu

    Private Sub frm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ' Hiding the strip and removing this form's buttons on deactivation leaves ts free for
        ' whichever form gets focus next.
        ts.Visible = False
        VisibleMenu(False)
    End Sub

    ''' <summary>
    ''' Activated fires each time focus comes back, so the buttons are rebuilt every time, but
    ''' permissions are re-read only after Shown has set m_blnMostrado.
    ''' </summary>
    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Dim pr As clsPermiso

        ts.Visible = True
        VisibleMenu()

        If m_blnMostrado Then
            pr = f_Permiso("Seleccionar", Variables.DEDUCCION, g_strConexion, dgvDeduccion)
            pr = f_ActBarraGeneral(pr, ts, tsmRegistro, dgvDeduccion)

            ' A select right withdrawn while the form was inactive closes it as soon as it is
            ' activated again.
            If Not pr.PermisoSelect Then Me.Close()

        End If
    End Sub


    ''' <summary>
    ''' Reloads the grid with every deduction whose año_deduccion equals g_intAño, compared as
    ''' quoted text; called on load and after edits.
    ''' </summary>
    Private Sub Llenar_Deduccion()
        On Error GoTo L0

        With dgvDeduccion
            .DataSource = f_dsDataSet("SELECT * FROM nom_deduccion WHERE año_deduccion ='" & g_intAño & "'", "nom_deduccion", cn, Nothing)
            .DataMember = "nom_deduccion"
            .Refresh()
        End With
' L0 follows the normal path as well, so f_blnError runs on every call, not only after an error.
L0:
        f_blnError()
    End Sub


    ''' <summary>
    ''' With Visible True it adds Nuevo, a separator, Modificar, Eliminar, a separator and Cerrar;
    ''' with False it disposes items by name, and On Error Resume Next lets each disposal line run
    ''' even if an earlier one fails.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        On Error Resume Next

        With ts
            If Visible Then
                tsb = New ToolStripButton
                tsb.Name = "tsbNuevo"                                       'Propiedad principal
                tsb.Text = "Nuevo"
                tsb.Image = My.Resources.Recursos.nuevo24               'Imagen asignada
                ' The toolbar button reuses the menu item's handler, so both paths go through the
                ' same permission checks.
                AddHandler tsb.Click, AddressOf tsmNuevo_Click          'Evento click del menu
                .Items.Add(tsb)                                             'Se agrega al menu
                tsmNuevo.Image = My.Resources.Recursos.nuevo24          'Se asigna la imagen al menu

                tsbSep = New ToolStripSeparator()                           'Separador de controles
                tsbSep.Name = "tsbSep1"                                     'Se le asigna el nombre
                .Items.Add(tsbSep)                                          'Se agrega al menu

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

                tsbSep = New ToolStripSeparator()
                tsbSep.Name = "tsbSep4"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbCerrar"
                tsb.Text = "Cerrar"
                tsb.Image = My.Resources.Recursos.cerrar24
                AddHandler tsb.Click, AddressOf tsmCerrar_Click
                .Items.Add(tsb)
            Else
                ' Disposing a ToolStripItem also takes it off the strip, so no explicit Remove is
                ' needed.
                .Items("tsbNuevo").Dispose()                'Nuevo
                .Items("tsbSep1").Dispose()                 'Separador
                .Items("tsbModificar").Dispose()            'Modificar
                .Items("tsbEliminar").Dispose()             'Eliminar
                .Items("tsbSep2").Dispose()                 'Separador
                .Items("tsbBuscar").Dispose()               'Buscar
                .Items("tsbSep3").Dispose()                 'Separador
                .Items("tsbImprimir").Dispose()             'Imprimir
                .Items("tsbSep4").Dispose()                   'Separador
                .Items("tsbCerrar").Dispose()               'Cerrar
                .Items("tsbSep5").Dispose()                 'Separador final
            End If

            'Menu General
            tsmSalir.Image = My.Resources.Recursos.salir24 'Se asigna la imagen al menu

        End With
    End Sub


    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With dgvDeduccion
            ' The key column is hidden but still read by Modificar and Eliminar to find the
            ' selected record.
            .Columns("ide_deduccion").Visible = False
            .AutoGenerateColumns = False
        End With

        ' Load runs before Shown, so the grid is already filled when the first permission check is
        ' made.
        Llenar_Deduccion()
    End Sub

    Private Sub frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Dim pr As clsPermiso

        ' First permission check; m_blnMostrado is set only after it, which keeps Activated from
        ' repeating it during the first display.
        pr = f_Permiso("Seleccionar", Variables.DEDUCCION, g_strConexion, dgvDeduccion)
        pr = f_ActBarraGeneral(pr, ts, tsmRegistro, dgvDeduccion)

        If Not pr.PermisoSelect Then Me.Close()

        Me.WindowState = FormWindowState.Maximized

        m_blnMostrado = True
    End Sub

    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ts.Visible = False  ''OcultarBarraHerramienta
        Me.Dispose()
    End Sub


    ''' <summary>
    ''' New record: g_blnEditando is cleared before the registry dialog opens, and the grid is
    ''' reloaded only when the dialog returns OK.
    ''' </summary>
    Private Sub tsmNuevo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        Dim pr As clsPermiso

        pr = f_Permiso("Insertar", Variables.DEDUCCION, g_strConexion, dgvDeduccion)
        pr = f_ActBarraGeneral(pr, ts, tsmRegistro, dgvDeduccion)

        If Not pr.PermisoInsert Then Exit Sub

        g_blnEditando = False

        With frmDeduccionRegistro
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Llenar_Deduccion()
            End If
        End With

        pr = f_Permiso("Seleccionar", Variables.DEDUCCION, g_strConexion, dgvDeduccion)
        pr = f_ActBarraGeneral(pr, ts, tsmRegistro, dgvDeduccion)

        If Not pr.PermisoSelect Then Me.Close()

    End Sub


    ''' <summary>
    ''' Edit: reads the current row's ide_deduccion, doubling any single quote, and fills the
    ''' registry form before showing it; valor is formatted N0 and porcentaje N4, so 0.5 shows as
    ''' 0.5000 with the current culture's separators.
    ''' </summary>
    Private Sub tsmModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        On Error GoTo L0
        Dim pr As clsPermiso
        Dim rs As DataTable

        With frmDeduccionRegistro
            pr = f_Permiso("actualizar", Variables.DEDUCCION, g_strConexion, dgvDeduccion)
            f_ActBarraGeneral(pr, ts, tsmRegistro, dgvDeduccion)

            If Not pr.PermisoUpdate Then Exit Sub

            rs = f_dtDataTable("SELECT * FROM nom_deduccion WHERE ide_deduccion ='" & Replace(Convert.ToString(dgvDeduccion("ide_deduccion", dgvDeduccion.CurrentRow.Index).Value), "'", "''") & "'", g_strConexion)
            ' With no matching row the registry fields keep whatever text they already held, and
            ' the dialog still opens.
            If rs.Rows.Count > 0 Then
                .txtNombreDeduccion.Text = rs.Rows(0)("nom_deduccion")
                .txtValorDeduccion.Text = Format(f_Val(rs.Rows(0)("val_deduccion")), "N0")
                .txtPorcentajeDeduccion.Text = Format(f_Val(rs.Rows(0)("por_deduccion")), "N4")
                .txtCodigoContable.Text = rs.Rows(0)("cod_cuenta_egreso")
                .txtCuentaContable.Text = rs.Rows(0)("nom_cuenta_egreso")

                f_intEncontrarObjetoLista(.cboDepende, rs.Rows(0)("cod_depende"), 0)
                .cboClaseDeduccion.Text = rs.Rows(0)("cla_deduccion")
            End If

            ' Set just before ShowDialog so the registry form is opened in edit mode rather than
            ' as a new record.
            g_blnEditando = True

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Llenar_Deduccion()
            End If
        End With

        ' Reloads the grid whatever the dialog result, after the OK branch may already have done
        ' so.
        Call Llenar_Deduccion()

        pr = f_Permiso("Seleccionar", Variables.DEDUCCION, g_strConexion, dgvDeduccion)
        f_ActBarraGeneral(pr, ts, tsmRegistro, dgvDeduccion)

        If Not pr.PermisoSelect Then Me.Close()
' Reached after a normal run too, so f_blnError is always called before leaving.
L0:
        f_blnError()

    End Sub

    ''' <summary>
    ''' Delete: nothing happens on an empty grid or without the delete right; after confirmation the
    ''' row is deleted by key inside a transaction on cn.
    ''' </summary>
    Private Sub tsmEliminar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        On Error GoTo L0
        Dim pr As clsPermiso

        If dgvDeduccion.RowCount = 0 Then Exit Sub

        pr = f_Permiso("delete", Variables.DEDUCCION, g_strConexion, dgvDeduccion)
        f_ActBarraGeneral(pr, ts, tsmRegistro, dgvDeduccion)
        If Not pr.PermisoDelete Then Exit Sub

        ' DefaultButton2 makes No the default answer, so pressing Enter does not delete.
        If MsgBox("Desea eliminar el registro seleccionado.", vbQuestion + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, g_strApp) = MsgBoxResult.No Then
            Exit Sub
        End If

        g_Tran = cn.BeginTransaction

        f_intSQL("DELETE FROM nom_deduccion WHERE ide_deduccion ='" & Replace(Convert.ToString(dgvDeduccion("ide_deduccion", dgvDeduccion.CurrentRow.Index).Value), "'", "''") & "'", cn, g_Tran)

        g_Tran.Commit()

        ' Only the grid row is removed after the commit; the grid is not reloaded from the table.
        dgvDeduccion.Rows.RemoveAt(dgvDeduccion.CurrentRow.Index)

        pr = f_Permiso("Seleccionar", Variables.DEDUCCION, g_strConexion, dgvDeduccion)
        f_ActBarraGeneral(pr, ts, tsmRegistro, dgvDeduccion)
        If Not pr.PermisoSelect Then
            Me.Close()
            Exit Sub
        End If
L0:
        ' When f_blnError reports an error, the open transaction in g_Tran is handed to
        ' DeshacerTransaccion.
        If f_blnError() Then
            DeshacerTransaccion(g_Tran)
        End If
    End Sub

    Private Sub tsmSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        ' Closes mdinomina rather than only this form.
        mdinomina.Close()
    End Sub

    Private Sub tsmCerrar_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Printing: after the select check, loads Reportes\DEDUCCION.rpt from the application folder,
    ''' applies m_strReporte as the record selection formula and shows frmReporteNet modally.
    ''' </summary>
    Private Sub tsmImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim pr As clsPermiso

        pr = f_Permiso("Seleccionar", Variables.DEDUCCION, g_strConexion, dgvDeduccion)
        f_ActBarraGeneral(pr, ts, tsmRegistro, dgvDeduccion)

        If Not pr.PermisoSelect Then
            Me.Close()
            Exit Sub
        End If

        ' The error handler is enabled only after the permission check, so only report loading and
        ' display errors reach L0.
        On Error GoTo L0
        With frmReporteNet
            .g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\DEDUCCION.rpt")
            .g_Reporte.RecordSelectionFormula = m_strReporte

            Dim txParam As CrystalDecisions.CrystalReports.Engine.DataDefinition
            txParam = .g_Reporte.DataDefinition
            txParam = Nothing

            .Text = "Auxulios"
            .ShowDialog()
        End With
L0:
        f_blnError()

    End Sub

End Class
