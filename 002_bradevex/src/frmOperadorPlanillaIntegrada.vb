''' <summary>
''' Lists every row of nom_operador_planilla in a grid and lets the user add, edit or delete rows
''' through the registration dialog, while placing matching buttons on the parent window's shared
''' toolbar. Activation adds those buttons and deactivation disposes them by name, so the two
''' handlers must stay paired. Each action first asks SqlS for the matching permission. Afterwards
''' the select permission is checked again, and the form closes if it is gone. Before the dialog
''' opens, the shared flag g_blnEditando is set. Deletes run in a transaction on the shared
''' connection cn.
''' </summary>
Public Class frmOperadorPlanillaIntegrada

    ''' <summary>
    ''' Set only at the end of Shown, so Activated skips its permission check while the form is
    ''' first being shown, because Shown makes that check itself.
    ''' </summary>
    Private m_blnMostrado As Boolean
    Private m_strSQL As String
    Private m_strReporte As String

    ''' <summary>
    ''' Reused for each button that VisibleMenu creates; afterwards it refers only to the last one,
    ''' Cerrar. Clicks are wired with AddHandler, not through WithEvents.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    Private tsbSep As ToolStripSeparator

#Region "Form"

    ''' <summary>
    ''' Hides the form's own strip and removes this form's buttons from the shared bar whenever
    ''' another window takes focus.
    ''' </summary>
    Private Sub frm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        'Ocultar visibilidad de botones de barra
        ts.Visible = False
        Me.VisibleMenu(False)
    End Sub

    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ts.Visible = True
        Me.VisibleMenu()

        If m_blnMostrado Then
            ' Checks again each time the form regains focus, so a select permission revoked in the
            ' meantime closes the form.
            If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.OPERADOR_PLANILLA_INTEGRADA, g_strConexion, Me.dgvOperador), ts, Me.tsmRegistro, Me.dgvOperador).PermisoSelect = False Then
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds buttons to mdiNomina.tsBarra when Visible is True and disposes them by name otherwise.
    ''' The names given here must match the names removed in the Else branch.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)

        Dim ts As ToolStrip = mdiNomina.tsBarra

        'Activar barra de iconos
        On Error Resume Next
        ' Under On Error Resume Next, disposing a name that is not on the bar raises an error that
        ' is skipped. That is why the removal list can include names this method never adds.
        If Visible = True Then
            'Nuevo
            Me.tsb = New ToolStripButton
            Me.tsb.Name = "tsbNuevo"
            Me.tsb.Text = "Nuevo"
            Me.tsb.Image = My.Resources.Recursos.nuevo24
            AddHandler Me.tsb.Click, AddressOf Me.tsmNuevo_Click
            ts.Items.Add(Me.tsb)
            ' Gives the menu item the same icon as its toolbar button. Modificar and Eliminar do
            ' the same below.
            Me.tsmNuevo.Image = My.Resources.Recursos.nuevo24

            'Sep1
            Me.tsbSep = New ToolStripSeparator
            Me.tsbSep.Name = "tsbSep1"
            ts.Items.Add(Me.tsbSep)

            'Modificar
            Me.tsb = New ToolStripButton
            Me.tsb.Name = "tsbModificar"
            Me.tsb.Text = "Modificar"
            Me.tsb.Image = My.Resources.Recursos.modificar24
            AddHandler Me.tsb.Click, AddressOf Me.tsmModificar_Click
            ts.Items.Add(Me.tsb)
            Me.tsmModificar.Image = My.Resources.Recursos.modificar24

            'Eliminar
            Me.tsb = New ToolStripButton
            Me.tsb.Name = "tsbEliminar"
            Me.tsb.Text = "Eliminar"
            Me.tsb.Image = My.Resources.Recursos.eliminar24
            AddHandler Me.tsb.Click, AddressOf Me.tsmEliminar_Click
            ts.Items.Add(Me.tsb)
            Me.tsmEliminar.Image = My.Resources.Recursos.eliminar24

            'Sep2
            Me.tsbSep = New ToolStripSeparator
            Me.tsbSep.Name = "tsbSep2"
            ts.Items.Add(Me.tsbSep)

            'Cerrar
            Me.tsb = New ToolStripButton
            Me.tsb.Name = "tsbCerrar"
            Me.tsb.Text = "Cerrar"
            Me.tsb.Image = My.Resources.Recursos.cerrar24
            AddHandler Me.tsb.Click, AddressOf Me.tsmCerrar_Click
            ts.Items.Add(Me.tsb)

        Else
            ' Dispose takes each item off the strip, so the next activation can add fresh buttons
            ' without duplicating them.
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

        ' Runs in both branches.
        Me.tsmSalir.Image = My.Resources.Recursos.salir24

        ts = Nothing

    End Sub

    ''' <summary>
    ''' The id column stays hidden. With AutoGenerateColumns off, only the designer's columns appear
    ''' when the data is bound.
    ''' </summary>
    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With Me
            .WindowState = FormWindowState.Normal

            With .dgvOperador
                .Columns("ide_operador").Visible = False
                .AutoGenerateColumns = False
            End With
        End With
        Call Llenar_Operador_Planilla()
    End Sub

    Private Sub frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' First permission check. Without select permission the form closes; otherwise it is
        ' maximized and marked as shown.
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.OPERADOR_PLANILLA_INTEGRADA, g_strConexion, Me.dgvOperador), ts, Me.tsmRegistro, Me.dgvOperador).PermisoSelect = False Then
            Me.Close()
        End If
        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True
    End Sub

    Private Sub frmOperadorPlanillaIntegrada_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        'Ocultar visibilidad de botones de barra
        ts.Visible = False
        ' Disposing here releases the form once it has been closed.
        Me.Dispose()
    End Sub

#End Region


#Region "Menu"

    Private Sub tsmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Insertar", Variables.OPERADOR_PLANILLA_INTEGRADA, g_strConexion, Me.dgvOperador), ts, Me.tsmRegistro, Me.dgvOperador).PermisoInsert = False Then Exit Sub

        ' False marks the dialog session as a new record. The grid reloads only when the dialog
        ' returns OK.
        g_blnEditando = False
        If frmOperadorPlanillaIntegradaRegistro.ShowDialog = DialogResult.OK Then
            Call Llenar_Operador_Planilla()
        End If
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.OPERADOR_PLANILLA_INTEGRADA, g_strConexion, Me.dgvOperador), ts, Me.tsmRegistro, Me.dgvOperador).PermisoSelect = False Then
            Me.Close()
        End If
    End Sub

    Private Sub tsmModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        ' The label is also reached on the normal path, so pg.f_blnError runs at the end in every
        ' case.
        On Error GoTo Error_Sistema
        Dim dt As DataTable
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("actualizar", Variables.OPERADOR_PLANILLA_INTEGRADA, g_strConexion, Me.dgvOperador), ts, Me.tsmRegistro, Me.dgvOperador).PermisoUpdate = False Then Exit Sub

        ' Single quotes in the id are doubled before it is placed inside the SQL literal, so
        ' O'Neil becomes O''Neil.
        dt = SqlS.f_dtDataTable("SELECT * FROM nom_operador_planilla WHERE ide_operador ='" & Replace(Convert.ToString(Me.dgvOperador.Rows(Me.dgvOperador.CurrentRow.Index).Cells("ide_operador").Value), "'", "''") & "'", g_strConexion)
        If dt.Rows.Count > 0 Then
            'Capturar valores 
            With frmOperadorPlanillaIntegradaRegistro
                ' Copies the stored row into the dialog's boxes. If no row is found, the dialog
                ' opens with whatever its boxes already hold.
                .txtCodigo.Text = dt.Rows(0)("cod_operador")
                .txtIdentificacion.Text = dt.Rows(0)("nit_operador")
                .txtEntidad.Text = dt.Rows(0)("nom_operador")
                .txtCodigoBanco.Text = dt.Rows(0)("cod_cuenta_banco")
                .txtCuentaBanco.Text = dt.Rows(0)("nom_cuenta_banco")
            End With
        End If


        g_blnEditando = True
        If frmOperadorPlanillaIntegradaRegistro.ShowDialog() = DialogResult.OK Then
            Call Llenar_Operador_Planilla()
        End If
        ' Reloads the grid again whatever the dialog returned, so after OK the grid is loaded
        ' twice.
        Call Llenar_Operador_Planilla()
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.OPERADOR_PLANILLA_INTEGRADA, g_strConexion, Me.dgvOperador), ts, Me.tsmRegistro, Me.dgvOperador).PermisoSelect = False Then
            Me.Close()
        End If
Error_Sistema:
        pg.f_blnError()
    End Sub

    Private Sub tsmEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        On Error GoTo ErrHandler

        ' An empty grid has no current row to delete.
        If Me.dgvOperador.RowCount = 0 Then Exit Sub

        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("delete", Variables.OPERADOR_PLANILLA_INTEGRADA, g_strConexion, Me.dgvOperador), ts, Me.tsmRegistro, Me.dgvOperador).PermisoDelete = False Then Exit Sub

        ' DefaultButton2 makes No the default answer.
        If MsgBox("Desea eliminar el registro seleccionado.", MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo, g_strApp) = MsgBoxResult.No Then Exit Sub

        ' Kept in g_Tran so that ErrHandler can roll it back.
        g_Tran = cn.BeginTransaction()

        'Información general
        SqlS.f_intSQL("DELETE FROM nom_operador_planilla WHERE ide_operador ='" & Replace(Convert.ToString(Me.dgvOperador.Rows(Me.dgvOperador.CurrentRow.Index).Cells("ide_operador").Value), "'", "''") & "'", cn, g_Tran)

        g_Tran.Commit()

        ' Removes the row locally instead of reloading the table.
        Me.dgvOperador.Rows.RemoveAt(Me.dgvOperador.CurrentRow.Index)

        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.OPERADOR_PLANILLA_INTEGRADA, g_strConexion, Me.dgvOperador), ts, Me.tsmRegistro, Me.dgvOperador).PermisoSelect = False Then
            Me.Close()
            Exit Sub
        End If
ErrHandler:
        ' This is also reached on success. The rollback runs only when pg.f_blnError returns True.
        If pg.f_blnError Then SqlS.DeshacerTransaccion(g_Tran)
    End Sub

    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        ' Closes the whole MDI parent, not just this form.
        mdiNomina.Close()
    End Sub

    ''' <summary>
    ''' Has no Handles clause; it is reached only through the toolbar's Cerrar button, wired in
    ''' VisibleMenu.
    ''' </summary>
    Private Sub tsmCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

#End Region

#Region "Function"
    ''' <summary>
    ''' Loads every row into a DataSet table named "c" and binds the grid to it through DataMember.
    ''' The error label also runs on success.
    ''' </summary>
    Private Sub Llenar_Operador_Planilla()
        On Error GoTo Llenar_Operador_Planilla_err
        m_strSQL = "SELECT * FROM nom_operador_planilla"

        With Me.dgvOperador
            .DataSource = SqlS.f_dsDataSet(m_strSQL, "c", cn, Nothing)
            .DataMember = "c"
        End With

Llenar_Operador_Planilla_err:
        pg.f_blnError()
    End Sub

#End Region

End Class
