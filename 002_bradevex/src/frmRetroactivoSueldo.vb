' Shows the salary retroactive records for the working year (rows of nom_retroactivo_sueldo
' filtered by Variables.g_intAño) in a grid and lets the user add, edit or delete them. While the
' form is active it adds its own Nuevo, Modificar, Eliminar and Cerrar buttons to the shared
' toolbar Variables.ts, and it removes them again when it loses focus. Each action first asks
' SqlS.f_Permiso and SqlS.f_ActBarraGeneral for the matching permission, then checks the select
' permission again and closes the form if that is denied. Insert and edit both open the modal
' frmRetroactivoSueldoRegistro, with the global Variables.g_blnEditando telling it which mode is
' meant, and the grid is reloaded when the dialog returns OK.
Option Explicit On

Imports System.Drawing.SystemIcons
Imports System.Drawing.SystemColors

Public Class frmRetroactivoSueldo

    ''' <summary>
    ''' Set only at the end of frm_Shown, so frm_Activated skips its permission check on the first
    ''' activation, which comes before Shown runs its own check.
    ''' </summary>
    Private m_blnMostrado As Boolean
    Private m_strSQL As String
    Private m_strReporte As String
    ''' <summary>
    ''' Reused for every button built in VisibleMenu, so afterwards it refers only to the last one
    ''' added (Cerrar); the buttons are found again by name when they are removed.
    ''' </summary>
    Private WithEvents tsb As System.Windows.Forms.ToolStripButton
    Private tsbSep As ToolStripSeparator

    Private Sub frm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ' Hides the shared toolbar and takes this form's buttons off it when another window gets
        ' focus; frm_Activated builds them again.
        Variables.ts.Visible = False
        Call VisibleMenu(False)
    End Sub

    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Variables.ts.Visible = True
        Call VisibleMenu(True)
        ' After the first display, the select permission is checked again on every activation and
        ' the form closes when it is denied.
        If m_blnMostrado Then
            'Funcion para asignar permisos a los botones
            If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.RETROACTIVO_SUELDO, Variables.g_strConexion, Me.dgvRetroactivo), Variables.ts, Me.tsmRegistro, Me.dgvRetroactivo).PermisoSelect = False Then
                Me.Close()
            End If
        End If
    End Sub

    Private Sub Llenar_Retroactivo()
        ' Errors jump to L0, and the normal path also falls through to L0, so pg.f_blnError runs
        ' either way.
        On Error GoTo L0
        With Me.dgvRetroactivo
            ' The year is sent as quoted text. The dataset table is named nom_retroactivo, which
            ' must match the DataMember set on the next line.
            .DataSource = SqlS.f_dsDataSet("SELECT * FROM nom_retroactivo_sueldo WHERE año_retroactivo ='" & Variables.g_intAño & "'", "nom_retroactivo", Variables.cn, Nothing)
            .DataMember = "nom_retroactivo"
            .Refresh()
        End With
L0:
        pg.f_blnError("")
    End Sub

    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        ' Lets the removal branch keep going when a name is not on the toolbar (tsbSep2,
        ' tsbBuscar, tsbSep3, tsbImprimir and tsbSep5 are never added here): indexing Items by a
        ' missing name returns Nothing, and the Dispose error that follows is skipped.
        On Error Resume Next
        With Variables.ts
            If Visible Then
                'Agrega botones nuevo al control de herramientas
                Me.tsb = New ToolStripButton
                Me.tsb.Name = "tsbNuevo"
                Me.tsb.Text = "Nuevo"
                Me.tsb.Image = My.Resources.Recursos.nuevo24
                ' Toolbar buttons call the same handlers as the menu items, so the same permission
                ' checks run whether the user clicks the button or the menu.
                AddHandler Me.tsb.Click, AddressOf Me.tsmNuevo_Click
                .Items.Add(Me.tsb)
                Me.tsmNuevo.Image = My.Resources.Recursos.nuevo24

                'Agrega separacion al control de herramientas
                Me.tsbSep = New ToolStripSeparator
                Me.tsbSep.Name = "tsbSep1"
                .Items.Add(Me.tsbSep)

                'Agrega botones nuevo al control de herramientas
                Me.tsb = New ToolStripButton
                Me.tsb.Name = "tsbModificar"
                Me.tsb.Text = "Modificar"
                Me.tsb.Image = My.Resources.Recursos.modificar24
                AddHandler Me.tsb.Click, AddressOf Me.tsmModificar_Click
                .Items.Add(Me.tsb)
                Me.tsmModificar.Image = My.Resources.Recursos.modificar24

                'Agrega botones nuevo al control de herramientas
                Me.tsb = New ToolStripButton
                Me.tsb.Name = "tsbEliminar"
                Me.tsb.Text = "Eliminar"
                Me.tsb.Image = My.Resources.Recursos.eliminar24
                AddHandler Me.tsb.Click, AddressOf Me.tsmEliminar_Click
                .Items.Add(Me.tsb)
                Me.tsmEliminar.Image = My.Resources.Recursos.eliminar24

                'Agrega separacion al control de herramientas
                Me.tsbSep = New ToolStripSeparator
                Me.tsbSep.Name = "tsbSep4"
                .Items.Add(Me.tsbSep)

                'Agrega botones cerrar al control de herramientas
                Me.tsb = New ToolStripButton
                Me.tsb.Name = "tsbCerrar"
                Me.tsb.Text = "Cerrar"
                Me.tsb.Image = My.Resources.Recursos.cerrar24
                AddHandler Me.tsb.Click, AddressOf Me.tsmCerrar_Click
                .Items.Add(Me.tsb)

            Else
                ' Disposing a ToolStripItem also removes it from its owner's Items collection, so
                ' each button built above is gone after its Dispose call.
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
            ' Runs on both branches, so the exit menu item keeps its icon.
            Me.tsmSalir.Image = My.Resources.Recursos.salir24
        End With
    End Sub

    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        'Propiedades del datagridview
        With Me.dgvRetroactivo
            ' These columns are hidden but still hold values; the modify and delete handlers read
            ' ide_retroactivo from the current row. With AutoGenerateColumns off, the grid shows
            ' only its designed columns.
            .Columns("ide_retroactivo").Visible = False 'codigo no visible
            .Columns("año_retroactivo").Visible = False 'codigo no visible
            .AutoGenerateColumns = False
        End With
        Call Llenar_Retroactivo()
    End Sub

    Private Sub frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        'Funcion para asignar permisos a los botones
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.RETROACTIVO_SUELDO, Variables.g_strConexion, Me.dgvRetroactivo), Variables.ts, Me.tsmRegistro, Me.dgvRetroactivo).PermisoSelect = False Then
            Me.Close()
        End If
        Me.WindowState = FormWindowState.Maximized
        ' Set last, so later activations start rechecking the select permission.
        Me.m_blnMostrado = True
    End Sub

    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Variables.ts.Visible = False
        ' Disposing the closed form makes My.Forms create a new instance the next time the form is
        ' opened.
        Call Dispose()
    End Sub

    Private Sub tsmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click
        'Funcion para asignar permisos a los botones
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Insertar", Variables.RETROACTIVO_SUELDO, Variables.g_strConexion, Me.dgvRetroactivo), Variables.ts, Me.tsmRegistro, Me.dgvRetroactivo).PermisoInsert = False Then
            Exit Sub
        End If
        ' Cleared before the registration dialog opens; tsmModificar_Click sets it to True before
        ' opening the same dialog.
        Variables.g_blnEditando = False
        With My.Forms.frmRetroactivoSueldoRegistro

            ' The grid is reloaded only when the dialog ends with OK.
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Call Llenar_Retroactivo()
            End If

        End With
        'Funcion para asignar permisos a los botones
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.RETROACTIVO_SUELDO, Variables.g_strConexion, Me.dgvRetroactivo), Variables.ts, Me.tsmRegistro, Me.dgvRetroactivo).PermisoSelect = False Then
            Me.Close()
        End If
    End Sub

    Private Sub tsmModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        On Error GoTo L0

        With My.Forms.frmRetroactivoSueldoRegistro
            'Funcion para asignar permisos a los botones
            If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("actualizar", Variables.RETROACTIVO_SUELDO, Variables.g_strConexion, Me.dgvRetroactivo), Variables.ts, Me.tsmRegistro, Me.dgvRetroactivo).PermisoUpdate = False Then
                Exit Sub
            End If
            ' The key of the selected row is quoted with single quotes doubled, so a value O'X
            ' becomes 'O''X'. If there is no current row, CurrentRow is Nothing and the error
            ' jumps to L0.
            Dim dt As DataTable = SqlS.f_dtDataTable("SELECT * FROM nom_retroactivo_sueldo WHERE ide_retroactivo ='" & Replace(Convert.ToString(Me.dgvRetroactivo.Item("ide_retroactivo", Me.dgvRetroactivo.CurrentRow.Index).Value), "'", "''") & "'", Variables.g_strConexion)
            If dt.Rows.Count > 0 Then
                DirectCast(.txtNombreRetroactivo, System.Windows.Forms.TextBox).Text = dt.Rows(0).Item("nom_retroactivo")
                ' N0 formats with group separators and no decimals, and N4 with four decimals; for
                ' example 2.5 becomes 2.5000 under N4.
                DirectCast(.txtValorRetroactivo, System.Windows.Forms.TextBox).Text = Format(pg.f_Val(dt.Rows(0).Item("val_retroactivo")), "N0")
                DirectCast(.txtPorcentajeRetroactivo, System.Windows.Forms.TextBox).Text = Format(pg.f_Val(dt.Rows(0).Item("por_retroactivo")), "N4")
                DirectCast(.txtSalarioDesde, System.Windows.Forms.TextBox).Text = Format(pg.f_Val(dt.Rows(0).Item("sal_desde")), "N0")
                DirectCast(.txtSalarioHasta, System.Windows.Forms.TextBox).Text = Format(pg.f_Val(dt.Rows(0).Item("sal_hasta")), "N0")
                DirectCast(.txtCodigoPresupuesto, System.Windows.Forms.TextBox).Text = dt.Rows(0).Item("cod_cuenta_presupuesto")
                DirectCast(.txtCuentaPresupuesto, System.Windows.Forms.TextBox).Text = dt.Rows(0).Item("nom_cuenta_presupuesto")
                DirectCast(.txtCodigoDebitoCausacion, System.Windows.Forms.TextBox).Text = dt.Rows(0).Item("cod_cuenta_debito_causacion")
                DirectCast(.txtCuentaDebitoCausacion, System.Windows.Forms.TextBox).Text = dt.Rows(0).Item("nom_cuenta_debito_causacion")
                DirectCast(.txtCodigoCreditoCausacion, System.Windows.Forms.TextBox).Text = dt.Rows(0).Item("cod_cuenta_credito_causacion")
                DirectCast(.txtCuentaCreditoCausacion, System.Windows.Forms.TextBox).Text = dt.Rows(0).Item("nom_cuenta_credito_causacion")
                pg.f_intEncontrarObjetoLista(.cboDepende, dt.Rows(0).Item("cod_depende"), 0)
            End If
            ' Set only after the text boxes are filled, right before the dialog opens in edit
            ' mode.
            Variables.g_blnEditando = True
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Call Llenar_Retroactivo()
            End If
        End With
        ' Reloads whatever the dialog returned, so a cancelled edit also refreshes the grid.
        Call Llenar_Retroactivo()
        'Funcion para asignar permisos a los botones
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.RETROACTIVO_SUELDO, Variables.g_strConexion, Me.dgvRetroactivo), Variables.ts, Me.tsmRegistro, Me.dgvRetroactivo).PermisoSelect = False Then
            Me.Close()
        End If
' Reached on success as well as on error.
L0:
        pg.f_blnError("")
    End Sub

    Private Sub tsmEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click
        On Error GoTo L0
        ' An empty grid leaves before any permission query or confirmation prompt.
        If Me.dgvRetroactivo.RowCount = 0 Then
            Exit Sub
        End If
        'Funcion para asignar permisos a los botones
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("delete", Variables.RETROACTIVO_SUELDO, Variables.g_strConexion, Me.dgvRetroactivo), Variables.ts, Me.tsmRegistro, Me.dgvRetroactivo).PermisoDelete = False Then
            Exit Sub
        End If
        ' DefaultButton2 makes No the default answer, so pressing Enter keeps the record.
        If MsgBox("Desea eliminar el registro seleccionado.", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, Variables.g_strApp) = MsgBoxResult.No Then
            Exit Sub
        End If
        ' The transaction runs on the shared connection and is kept in the global
        ' Variables.g_Tran, so the error path at L0 can roll back the same transaction.
        Variables.g_Tran = Variables.cn.BeginTransaction()
        SqlS.f_intSQL("DELETE FROM nom_retroactivo_sueldo WHERE ide_retroactivo ='" & Replace(Convert.ToString(Me.dgvRetroactivo.Item("ide_retroactivo", Me.dgvRetroactivo.CurrentRow.Index).Value), "'", "''") & "'", Variables.cn, Variables.g_Tran)
        Variables.g_Tran.Commit()
        ' After the commit, the row is removed from the grid directly instead of reloading the
        ' whole year.
        Me.dgvRetroactivo.Rows.RemoveAt(Me.dgvRetroactivo.CurrentRow.Index)
        'Funcion para asignar permisos a los botones
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.RETROACTIVO_SUELDO, Variables.g_strConexion, Me.dgvRetroactivo), Variables.ts, Me.tsmRegistro, Me.dgvRetroactivo).PermisoSelect = False Then
            Me.Close()
            Exit Sub
        End If
L0:
        ' The rollback happens only when pg.f_blnError returns True; the success path also reaches
        ' this line.
        If pg.f_blnError("") Then
            SqlS.DeshacerTransaccion(Variables.g_Tran)
        End If

    End Sub

    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click

        ' Closes mdinomina, not just this form.
        mdinomina.Close()

    End Sub

    ''' <summary>
    ''' Has no Handles clause; it runs only through the AddHandler on the tsbCerrar button in
    ''' VisibleMenu.
    ''' </summary>
    Private Sub tsmCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Me.Close()

    End Sub

    Private Sub tsmImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        'Funcion para asignar permisos a los botones
        If SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.RETROACTIVO_SUELDO, Variables.g_strConexion, Me.dgvRetroactivo), Variables.ts, Me.tsmRegistro, Me.dgvRetroactivo).PermisoSelect = False Then
            Me.Close()
            Exit Sub
        End If
        On Error GoTo L0

        With My.Forms.frmReporteNet
            .g_Reporte.Load(My.Application.Info.DirectoryPath & "\Reportes\auxilio.rpt")
            .g_Reporte.RecordSelectionFormula = Me.m_strReporte 'Asigno la formula de seleccion de registros
            With .g_Reporte.DataDefinition
            End With
            .Text = "Auxulios"
            .ShowDialog()
        End With
L0:
        pg.f_blnError("")
    End Sub

End Class
