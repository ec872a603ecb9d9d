''' <summary>
''' Maintains the list of payroll sections in dgvSeccion, loaded from view_nom_nomina_clase_seccion,
''' with new, modify and delete actions that either open frmSeccionRegistro or run a DELETE. Each
''' action asks f_Permiso for the matching permission, passes the result through f_ActBarraGeneral
''' and stops if the flag is False. After the action, the select permission is checked again and the
''' form closes if it is missing. While the form is active, VisibleMenu adds its buttons to the
''' shared toolbar mdinomina.tsBarra, and it removes them by name when the form is deactivated.
''' m_blnMostrado keeps Activated from checking permissions until Shown has made the first check.
''' </summary>
Public Class frmSeccion
    Private m_blnMostrado As Boolean
    Private m_strSQL, m_strReporte As String

    ''' <summary>
    ''' Holds only the most recently created toolbar button, because each new button reuses this
    ''' field; every button's click is wired with AddHandler.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    Private tsbSep As ToolStripSeparator

    Private Sub frm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        ' Hides this form's own toolbar and removes its buttons from the parent toolbar, so they
        ' exist only while this form is active.
        ts.Visible = False
        VisibleMenu(False)
    End Sub

    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ts.Visible = True
        VisibleMenu()

        'Si se activa el form y esta mostrado entonces habilita la barra
        If m_blnMostrado Then
            Dim objPermiso As clsPermiso
            objPermiso = f_Permiso("Seleccionar", Variables.SECCION_NOMINA, g_strConexion, Me.dgvSeccion)
            objPermiso = f_ActBarraGeneral(objPermiso, ts, Me.tsmRegistro, Me.dgvSeccion)
            If objPermiso.PermisoSelect = False Then
                Me.Close()
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' The local ts hides the form's ts field, so the buttons go onto the parent's toolbar; the
    ''' names given here must match the names removed in the Else branch.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        Dim ts As ToolStrip = mdinomina.tsBarra
        ' Any step that raises an error is skipped, and execution continues with the next step.
        On Error Resume Next
        If Visible Then
            tsb = New ToolStripButton
            tsb.Name = "tsbNuevo"
            tsb.Text = "Nuevo"
            tsb.Image = My.Resources.Recursos.nuevo24
            AddHandler tsb.Click, AddressOf Me.tsmNuevo_Click
            ts.Items.Add(tsb)
            tsmNuevo.Image = My.Resources.Recursos.nuevo24

            tsbSep = New ToolStripSeparator()
            tsbSep.Name = "tsbSep1"
            ts.Items.Add(tsbSep)

            tsb = New ToolStripButton
            tsb.Name = "tsbModificar"
            tsb.Text = "Modificar"
            tsb.Image = My.Resources.Recursos.modificar24
            AddHandler tsb.Click, AddressOf Me.tsmModificar_Click
            ts.Items.Add(tsb)
            tsmModificar.Image = My.Resources.Recursos.modificar24

            tsb = New ToolStripButton
            tsb.Name = "tsbEliminar"
            tsb.Text = "Eliminar"
            tsb.Image = My.Resources.Recursos.eliminar24
            AddHandler tsb.Click, AddressOf Me.tsmEliminar_Click
            ts.Items.Add(tsb)
            tsmEliminar.Image = My.Resources.Recursos.eliminar24

            tsbSep = New ToolStripSeparator()
            tsbSep.Name = "tsbSep2"
            ts.Items.Add(tsbSep)

            tsb = New ToolStripButton
            tsb.Name = "tsbCerrar"
            tsb.Text = "Cerrar"
            tsb.Image = My.Resources.Recursos.cerrar24
            AddHandler tsb.Click, AddressOf Me.tsmCerrar_Click
            ts.Items.Add(tsb)
        Else
            ' Some names listed here, such as tsbBuscar, tsbSep3, tsbImprimir, tsbSep4 and
            ' tsbSep5, are never added by this method. If none of them is present, the failing
            ' Dispose call is passed over.
            ts.Items.Item("tsbNuevo").Dispose()
            ts.Items.Item("tsbSep1").Dispose()
            ts.Items.Item("tsbModificar").Dispose()
            ts.Items.Item("tsbEliminar").Dispose()
            ts.Items.Item("tsbSep2").Dispose()
            ts.Items.Item("tsbBuscar").Dispose()
            ts.Items.Item("tsbSep3").Dispose()
            ts.Items.Item("tsbImprimir").Dispose()
            ts.Items.Item("tsbSep4").Dispose()
            ts.Items.Item("tsbCerrar").Dispose()
            ts.Items.Item("tsbSep5").Dispose()
        End If
        Me.tsmSalir.Image = My.Resources.Recursos.salir24
        ts = Nothing
    End Sub
    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Normal
        With Me.dgvSeccion
            .Columns("ide_seccion").Visible = False
            .AutoGenerateColumns = False   'Ojala siempre antes de cargar el grid con informacion
        End With
        Llenar_Seccion()
    End Sub

    Private Sub frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Dim objPermiso As clsPermiso
        ' This is the first permission check once the form is visible; if select is denied, the
        ' form closes.
        objPermiso = f_Permiso("Seleccionar", Variables.SECCION_NOMINA, g_strConexion, Me.dgvSeccion)
        objPermiso = f_ActBarraGeneral(objPermiso, ts, Me.tsmRegistro, Me.dgvSeccion)
        If objPermiso.PermisoSelect = False Then
            Me.Close()
        End If
        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True   'Para que solo se ejecute la primera vez.
    End Sub

    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ts.Visible = False   'Porque sino cuando vuelvo a mostrar el formulario muestra todos los botones
        Me.Dispose()
    End Sub


    Private Sub tsmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        Dim objPermiso As clsPermiso
        objPermiso = f_Permiso("Insertar", Variables.SECCION_NOMINA, g_strConexion, Me.dgvSeccion)
        objPermiso = f_ActBarraGeneral(objPermiso, ts, Me.tsmRegistro, Me.dgvSeccion)
        ' Stops before the dialog is opened when insert is denied.
        If Not objPermiso.PermisoInsert Then Exit Sub

        ' Cleared here and set True on the modify path, so the flag distinguishes the two uses of
        ' the shared frmSeccionRegistro dialog.
        g_blnEditando = False
        If frmSeccionRegistro.ShowDialog() = DialogResult.OK Then
            Llenar_Seccion()
        End If

        ' Select permission is checked again after the dialog closes; without it, the form closes.
        objPermiso = f_Permiso("Seleccionar", Variables.SECCION_NOMINA, g_strConexion, Me.dgvSeccion)
        objPermiso = f_ActBarraGeneral(objPermiso, ts, Me.tsmRegistro, Me.dgvSeccion)
        If objPermiso.PermisoSelect = False Then
            Me.Close()
            Exit Sub
        End If
    End Sub

    Private Sub tsmModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        On Error GoTo ErrFuncion
        Dim objPermiso As clsPermiso
        Dim dt As DataTable
        ' With no rows CurrentRow would be Nothing, so this guard must come before the selected
        ' ide_seccion is read.
        If Me.dgvSeccion.RowCount = 0 Then Exit Sub
        With frmSeccionRegistro
            objPermiso = f_Permiso("actualizar", Variables.SECCION_NOMINA, g_strConexion, Me.dgvSeccion)
            objPermiso = f_ActBarraGeneral(objPermiso, ts, Me.tsmRegistro, Me.dgvSeccion)
            If Not objPermiso.PermisoUpdate Then Exit Sub

            'Datos que se cargan al formulario para modificar

            dt = f_dtDataTable("SELECT * FROM view_nom_nomina_clase_seccion WHERE ide_seccion ='" & Replace(Convert.ToString(Me.dgvSeccion.Rows(Me.dgvSeccion.CurrentRow.Index).Cells("ide_seccion").Value), "'", "''") & "'", g_strConexion)

            ' The id is embedded in the query with single quotes doubled, so a value of O'B
            ' becomes O''B. When the view returns a row, its name and class fill the dialog, and
            ' the class box is locked.
            If dt.Rows.Count > 0 Then
                With frmSeccionRegistro
                    .txtNombreSeccion.Text = dt.Rows(0)("nom_seccion")
                    .cboClaseNomina.Text = dt.Rows(0)("nom_clase_nomina")
                    .cboClaseNomina.Enabled = False
                End With
            End If

            ' Marks the dialog as editing an existing section before it is shown.
            g_blnEditando = True
            If .ShowDialog() = DialogResult.OK Then
                Llenar_Seccion()
            End If
        End With
        Llenar_Seccion()

        objPermiso = f_Permiso("Seleccionar", Variables.SECCION_NOMINA, g_strConexion, Me.dgvSeccion)
        objPermiso = f_ActBarraGeneral(objPermiso, ts, Me.tsmRegistro, Me.dgvSeccion)
        If objPermiso.PermisoSelect = False Then
            Me.Close()
            Exit Sub
        End If

' This label is reached on an error and also when the method ends normally, so f_blnError runs in
' both cases.
ErrFuncion:
        Dim strEtiqueta As String = ""
        f_blnError(strEtiqueta)
    End Sub

    Private Sub tsmEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        On Error GoTo ErrFuncion
        Dim objPermiso As clsPermiso
        If Me.dgvSeccion.RowCount = 0 Then Exit Sub

        objPermiso = f_Permiso("delete", Variables.SECCION_NOMINA, g_strConexion, Me.dgvSeccion)
        objPermiso = f_ActBarraGeneral(objPermiso, ts, Me.tsmRegistro, Me.dgvSeccion)
        If Not objPermiso.PermisoDelete Then Exit Sub

        If MsgBox("Desea eliminar el registro seleccionado.", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, g_strApp) = MsgBoxResult.No Then Exit Sub
        ' The DELETE runs inside a transaction on cn, kept in the shared g_Tran, which the error
        ' path below hands to DeshacerTransaccion.
        g_Tran = cn.BeginTransaction
        f_intSQL("DELETE FROM nom_nomina_seccion WHERE ide_seccion ='" & Replace(Convert.ToString(Me.dgvSeccion.Rows(Me.dgvSeccion.CurrentRow.Index).Cells("ide_seccion").Value), "'", "''") & "'", cn, g_Tran)
        g_Tran.Commit()
        ' Removes the grid row directly instead of reloading it through Llenar_Seccion.
        Me.dgvSeccion.Rows.RemoveAt(Me.dgvSeccion.CurrentRow.Index)

        objPermiso = f_Permiso("Seleccionar", Variables.SECCION_NOMINA, g_strConexion, Me.dgvSeccion)
        objPermiso = f_ActBarraGeneral(objPermiso, ts, Me.tsmRegistro, Me.dgvSeccion)
        If objPermiso.PermisoSelect = False Then
            Me.Close()
            Exit Sub
        End If

ErrFuncion:
        Dim strEtiqueta As String = ""
        ' DeshacerTransaccion is called only when f_blnError returns True.
        If f_blnError(strEtiqueta) Then
            DeshacerTransaccion(g_Tran)
        End If
    End Sub

    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        ' Closes the parent MDI form, not just this one.
        mdinomina.Close()
    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it is reached only through the Cerrar toolbar button wired in
    ''' VisibleMenu.
    ''' </summary>
    Private Sub tsmCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
    Private Sub Llenar_Seccion()
        On Error GoTo ErrFuncion
        ' Reloads the whole view each time it runs. The DataSet table is named c, and DataMember
        ' must use the same name for the grid to bind to it.
        m_strSQL = "SELECT * FROM view_nom_nomina_clase_seccion"
        With Me.dgvSeccion
            .DataSource = f_dsDataSet(m_strSQL, "c", cn, Nothing)
            .DataMember = "c"
        End With

ErrFuncion:
        Dim strEtiqueta As String = ""
        f_blnError(strEtiqueta)
    End Sub
End Class
