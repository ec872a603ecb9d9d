''' <summary>
''' Lists the payroll discount records of the year in g_intAño in dgvDescuento and lets the user
''' add, edit and delete them through the frmDescuentoRegistro dialog. Every action first calls
''' f_Permiso and f_ActBarraGeneral, and the form closes itself whenever the select permission is
''' refused. Each activation adds this form's buttons to the ts strip, and each deactivation
''' disposes them again. The global g_blnEditando tells the registration dialog whether it is
''' creating or editing, so it must be set before ShowDialog. After a successful dialog or delete,
''' the grid is reloaded or updated.
''' </summary>
Public Class frmDescuento

    ''' <summary>
    ''' Stays False until Shown has run. Activated fires before Shown, so the first permission check
    ''' is left to Shown and is not repeated.
    ''' </summary>
    Dim m_blnMostrado As Boolean
    Dim m_strSQL As String
    Dim m_strReporte As String


    ''' <summary>
    ''' Hides the shared strip and disposes this form's buttons, so another active form's toolbar
    ''' does not pick them up.
    ''' </summary>
    Private Sub frm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ts.Visible = False
        VisibleMenu(False)
    End Sub

    ''' <summary>
    ''' Rebuilds the toolbar on every activation. Select permission is rechecked only after the
    ''' first show, so permissions changed elsewhere take effect when the user returns to the form.
    ''' </summary>
    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Dim clsP As clsPermiso
        ts.Visible = True
        VisibleMenu(True)
        If m_blnMostrado Then
            clsP = f_Permiso("Seleccionar", Variables.DESCUENTO, g_strConexion, dgvDescuento)
            If Not f_ActBarraGeneral(clsP, ts, tsmRegistro, dgvDescuento).PermisoSelect Then
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Binds the grid to a DataSet of the rows for g_intAño. The label L0 is also reached on
    ''' success, so f_blnError runs after every load, not only after a failure.
    ''' </summary>
    Private Sub Llenar_Descuento()
        On Error GoTo L0

        With dgvDescuento
            .DataSource = f_dsDataSet("SELECT * FROM nom_descuento WHERE año_descuento ='" & g_intAño & "'", "nom_descuento", cn, Nothing)
            .DataMember = "nom_descuento"
            .Refresh()
        End With

L0:
        f_blnError()
    End Sub


    ''' <summary>
    ''' With True, adds Nuevo, separator, Modificar, Eliminar, separator and Cerrar buttons, wired
    ''' to the same handlers as the menu items. With False, disposes them by name. On Error Resume
    ''' Next lets disposal continue past any name not present on the strip.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        On Error Resume Next
        With ts
            If Visible Then
                'adiciono respectivos botones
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
            tsmSalir.Image = My.Resources.Recursos.salir24
        End With
    End Sub

    ''' <summary>
    ''' Hides the key and year columns and turns off column generation, so only the grid's defined
    ''' columns show once the data is bound.
    ''' </summary>
    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        With dgvDescuento
            .Columns.Item("ide_descuento").Visible = False
            .Columns.Item("año_descuento").Visible = False
            .AutoGenerateColumns = False
        End With
        Llenar_Descuento()
    End Sub

    ''' <summary>
    ''' The first permission check. If select is refused, the form closes before it is maximized.
    ''' </summary>
    Private Sub frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim clsP As clsPermiso
        clsP = f_Permiso("Seleccionar", Variables.DESCUENTO, g_strConexion, dgvDescuento)
        If Not f_ActBarraGeneral(clsP, ts, tsmRegistro, dgvDescuento).PermisoSelect Then
            Me.Close()
        End If
        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True
    End Sub

    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ts.Visible = False
        Me.Dispose()
    End Sub


    ''' <summary>
    ''' Setting g_blnEditando to False opens the dialog in new-record mode. An OK result reloads the
    ''' grid. Select permission is then rechecked, since the dialog may have changed it.
    ''' </summary>
    Private Sub tsmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        Dim clsP As clsPermiso
        clsP = f_Permiso("Insertar", Variables.DESCUENTO, g_strConexion, dgvDescuento)
        If f_ActBarraGeneral(clsP, ts, tsmRegistro, dgvDescuento).PermisoInsert Then

            g_blnEditando = False
            If frmDescuentoRegistro.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                Llenar_Descuento()
            End If

            clsP = f_Permiso("Seleccionar", Variables.DESCUENTO, g_strConexion, dgvDescuento)
            If Not f_ActBarraGeneral(clsP, ts, tsmRegistro, dgvDescuento).PermisoSelect Then
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads the selected record by ide_descuento into the dialog's text fields and opens the
    ''' dialog with g_blnEditando True. Needs update permission and a current grid row.
    ''' </summary>
    Private Sub tsmModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        Dim frm As frmDescuentoRegistro
        Dim dtDatos As DataTable
        Dim clsP As clsPermiso

        On Error GoTo L0

        frm = frmDescuentoRegistro

        clsP = f_Permiso("actualizar", Variables.DESCUENTO, g_strConexion, dgvDescuento)

        If Not f_ActBarraGeneral(clsP, ts, tsmRegistro, dgvDescuento).PermisoUpdate Then Exit Sub

        ' Single quotes in the key are doubled, so a key of A'1 becomes WHERE ide_descuento
        ' ='A''1'.
        dtDatos = f_dtDataTable("SELECT * FROM nom_descuento WHERE ide_descuento ='" & Replace(Convert.ToString(dgvDescuento.Item("ide_descuento", dgvDescuento.CurrentRow.Index).Value), "'", "''") & "'", g_strConexion)

        ' If the key is no longer in the table, the dialog opens with whatever its text boxes
        ' already hold.
        If dtDatos.Rows.Count > 0 Then
            frm.txtNombreDescuento.Text = dtDatos.Rows(0)("nom_descuento")
            frm.txtCodigoContable.Text = dtDatos.Rows(0)("cod_cuenta_egreso")
            frm.txtCuentaContable.Text = dtDatos.Rows(0)("nom_cuenta_egreso")
            frm.txtCodigoContableniif.Text = dtDatos.Rows(0)("cod_cuenta_egreso_niif")
            frm.txtCuentaContableniif.Text = dtDatos.Rows(0)("nom_cuenta_egreso_niif")
        End If

        g_blnEditando = True
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            Llenar_Descuento()
        End If
        frm = Nothing
        Llenar_Descuento()

        clsP = f_Permiso("Seleccionar", Variables.DESCUENTO, g_strConexion, dgvDescuento)
        If Not f_ActBarraGeneral(clsP, ts, tsmRegistro, dgvDescuento).PermisoSelect Then
            Me.Close()
        End If

L0:
        f_blnError()

    End Sub

    ''' <summary>
    ''' Deletes the selected record inside a transaction on cn. It needs a non-empty grid, delete
    ''' permission and a Yes answer; the dialog defaults to No.
    ''' </summary>
    Private Sub tsmEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        Dim clsP As clsPermiso

        On Error GoTo L0

        If dgvDescuento.RowCount = 0 Then Exit Sub

        clsP = f_Permiso("delete", Variables.DESCUENTO, g_strConexion, dgvDescuento)
        If Not f_ActBarraGeneral(clsP, ts, tsmRegistro, dgvDescuento).PermisoDelete Then Exit Sub
        If MsgBox("Desea eliminar el registro seleccionado.", vbQuestion + vbYesNo + vbDefaultButton2, g_strApp) = vbNo Then Exit Sub

        g_Tran = cn.BeginTransaction()

        f_intSQL("DELETE FROM nom_descuento WHERE ide_descuento ='" & Replace(Convert.ToString(dgvDescuento.Item("ide_descuento", dgvDescuento.CurrentRow.Index).Value), "'", "''") & "'", cn, g_Tran)

        g_Tran.Commit()

        ' After the commit, the row is removed from the grid directly instead of reloading from
        ' the database.
        dgvDescuento.Rows.RemoveAt(dgvDescuento.CurrentRow.Index)

        clsP = f_Permiso("Seleccionar", Variables.DESCUENTO, g_strConexion, dgvDescuento)
        If Not f_ActBarraGeneral(clsP, ts, tsmRegistro, dgvDescuento).PermisoSelect Then
            Me.Close()
            Exit Sub
        End If

L0:
        ' L0 is reached on success too. The transaction is undone only when f_blnError returns
        ' True.
        If f_blnError() Then
            Call DeshacerTransaccion(g_Tran)
        End If
    End Sub

    ''' <summary>
    ''' Closes mdinomina rather than this form.
    ''' </summary>
    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        mdinomina.Close()
    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it runs only through the Cerrar button that VisibleMenu wires up.
    ''' </summary>
    Private Sub tsmCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Checks select permission before error handling is armed. It then loads DESCUENTO.rpt from
    ''' the Reportes folder beside the executable, filters it with m_strReporte, clears the empresa
    ''' formula and shows it modally.
    ''' </summary>
    Private Sub tsmImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim clsP As clsPermiso

        clsP = f_Permiso("Seleccionar", Variables.DESCUENTO, g_strConexion, dgvDescuento)
        If Not f_ActBarraGeneral(clsP, ts, tsmRegistro, dgvDescuento).PermisoSelect Then
            Me.Close()
            Exit Sub
        End If

        On Error GoTo L0

        With frmReporteNet
            Dim strArchivo As String = ""

            strArchivo = My.Application.Info.DirectoryPath & "\Reportes\DESCUENTO.rpt"

            .g_Reporte.Load(strArchivo)
            .g_Reporte.RecordSelectionFormula = m_strReporte
            .g_Reporte.DataDefinition.FormulaFields("empresa").Text = ""
            .Text = "Auxulios"
            .ShowDialog()

        End With
L0:
        f_blnError()
    End Sub

    ''' <summary>
    ''' Declared WithEvents, but its clicks are wired per button through AddHandler in VisibleMenu.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    Private tsbSep As ToolStripSeparator
End Class
