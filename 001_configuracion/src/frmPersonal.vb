' Lists personnel records (rows of view_tercero_personal with cod_tipo 'T') in a grid, filtered by
' an identification or name prefix. From the grid the user can open frmPersonalRegistro to edit
' the selected record, delete it inside a transaction, or print a Crystal report. Activation adds
' this form's buttons to the shared toolstrip ts and deactivation disposes them by name, so the
' two must stay paired. The tsb field is left pointing at the search button, whose Checked state
' drives the layout in Resize. m_intRow, set on RowEnter, is the grid row that edit and delete act
' on, and the select permission is checked again after most actions, closing the form when it is
' denied.
Imports System.Data.SqlClient
Imports SySObjects.SqlManagerV2

Public Class frmPersonal
    '
    '   Declaración de variables
    '
    Private m_strSQL As String
    ''' <summary>
    ''' Holds the row index from the last RowEnter; edit and delete use it to index dgvTercero.Rows,
    ''' and it is not reset when the grid is rebound.
    ''' </summary>
    Private m_intRow As Integer             ' Esta variable se utiliza para llenar los datos del registro que se va modificar en el fomulario de registro
    Private m_blnMostrado As Boolean        ' Esta variable se utiliza cuando el formulario se muestra por primer vez
    ''' <summary>
    ''' Holds whichever toolstrip button was last assigned. It is always reset to tsbBuscar after
    ''' building or toggling, because Resize reads its Checked state.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    Private tsbSep As ToolStripSeparator
    '
    '   Definicion de eventos del formulario
    '
    Private Sub frmPersonal_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ' Hides the toolbar and disposes the buttons VisibleMenu(True) added. Every activation
        ' builds them again, so skipping this would stack duplicate buttons on ts.
        ts.Visible = False
        VisibleMenu(False)
    End Sub
    Private Sub frmPersonal_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ts.Visible = True
        VisibleMenu()

        ' The f_Permiso result for "Seleccionar" on PERSONAL is passed to f_ActBarraGeneral with
        ' ts, tsmRegistro and the grid. A False PermisoSelect closes the form.
        If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.PERSONAL, g_strConexion, dgvTercero), ts, tsmRegistro, dgvTercero).PermisoSelect = False Then
            Me.Close()
        End If
    End Sub
    Private Sub ActivarObjetos()
        ' Each search box is toggled by ActDes according to its radio button, so only the box for
        ' the chosen criterion is active.
        ActDes(txtIdentificacion, Me.rbtIdentificacion.Checked, , "Vacio", "Vacio")
        ActDes(txtPersonal, Me.rbtTercero.Checked, , "Vacio", "Vacio")


    End Sub
    Public Sub BuscarPersonal()
        m_strSQL = "SELECT * FROM view_tercero_personal "
        If Me.rbtIdentificacion.Checked Then
            ' Prefix match with single quotes doubled, so O'Neil becomes O''Neil inside the
            ' literal. For example, typing 79 gives nit_ter LIKE '79%'.
            m_strSQL += "WHERE cod_ter <> '00000' AND nit_ter LIKE '" & Replace(Me.txtIdentificacion.Text, "'", "''") & "%' "
        ElseIf Me.rbtTercero.Checked Then
            m_strSQL += "WHERE cod_ter <> '00000' AND nom_ter LIKE '" & Replace(Me.txtPersonal.Text, "'", "''") & "%' "
        End If

        ' The type filter is appended after whichever branch ran, so both search modes are limited
        ' to cod_tipo 'T'.
        m_strSQL += " AND cod_tipo='T' "

        Dim tabla As DataTable
        tabla = f_dtDataTable(m_strSQL, g_strConexion)

        ' The DataSource is cleared first because RowCount cannot be set on a bound grid.
        dgvTercero.DataSource = Nothing
        dgvTercero.RowCount = 0

        ' The table name passed to f_dsDataSet must match the DataMember set on the next line, or
        ' the grid shows nothing.
        dgvTercero.DataSource = SqlS.f_dsDataSet(m_strSQL, "view_tercero_personal", cn, Nothing)
        dgvTercero.DataMember = "view_tercero_personal"
        f_blnError()

    End Sub
    ''' <summary>
    ''' Switching options raises CheckedChanged on both radio buttons, so ActivarObjetos runs once
    ''' for each.
    ''' </summary>
    Private Sub rbtIdentificacion_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtIdentificacion.CheckedChanged
        ActivarObjetos()
    End Sub
    Private Sub rbtTercero_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtTercero.CheckedChanged
        ActivarObjetos()
    End Sub
    Private Sub EstablecerEventos()
        AddHandler rbtIdentificacion.KeyPress, AddressOf pg.KeyPress
        AddHandler rbtIdentificacion.KeyPress, AddressOf pg.KeyPress
        AddHandler rbtIdentificacion.KeyPress, AddressOf pg.KeyPress

        ' The focus and key handlers come from the shared pg helper. They are attached once, from
        ' Load, for each instance of the form.
        AddHandler txtIdentificacion.GotFocus, AddressOf pg.GotFocus
        AddHandler txtIdentificacion.LostFocus, AddressOf pg.LostFocus
        AddHandler txtIdentificacion.KeyPress, AddressOf pg.TextoNoRequerido
        AddHandler txtPersonal.GotFocus, AddressOf pg.GotFocus
        AddHandler txtPersonal.LostFocus, AddressOf pg.LostFocus
        AddHandler txtPersonal.KeyPress, AddressOf pg.TextoNoRequerido
    End Sub
    Private Sub frmPersonal_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Resume Next only covers the image load, so a missing resource does not stop the form
        ' from opening. GoTo 0 restores normal error raising afterwards.
        On Error Resume Next
        Me.btnBuscar.Image = My.Resources.Recurso.buscar16
        On Error GoTo 0

        Me.WindowState = FormWindowState.Maximized
        With dgvTercero
            ' Only designer-defined columns are shown. Edit and delete read the cell named
            ' cod_ter, so that column must exist.
            .AutoGenerateColumns = False        ' Desactivo las columnas automaticas
        End With
        EstablecerEventos()
    End Sub
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        ' Barra de navegacion
        On Error Resume Next
        ' Errors are suppressed, so disposing an item that Items(...) cannot find is skipped
        ' silently instead of aborting the rest.
        With ts
            If Visible Then
                'Action
                tsb = New ToolStripButton
                ' These Name values are the keys the Else branch, Shown and tsmBuscar_Click use to
                ' find the buttons. Renaming one means updating every lookup.
                tsb.Name = "tsbModificar"
                tsb.Text = "Modificar"
                tsb.Image = My.Resources.Recurso.modificar24
                AddHandler tsb.Click, AddressOf tsmModificar_Click
                .Items.Add(tsb)
                '
                tsmModificar.Image = My.Resources.Recurso.modificar24
                '
                tsb = New ToolStripButton
                tsb.Name = "tsbBuscar"
                tsb.Text = "Buscar"
                tsb.Image = My.Resources.Recurso.buscar24
                ' The toggle state is copied from grp.Visible so the button matches the search
                ' panel when the form is reactivated.
                tsb.Checked = grp.Visible
                AddHandler tsb.Click, AddressOf tsmBuscar_Click
                .Items.Add(tsb)
                '
                tsmBuscar.Image = My.Resources.Recurso.buscar24
                '
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep3"
                .Items.Add(tsbSep)

                tsb = New ToolStripButton
                tsb.Name = "tsbImprimir"
                tsb.Text = "Imprimir"
                tsb.Image = My.Resources.Recurso.imprimir24
                AddHandler tsb.Click, AddressOf tsmImprimir_Click
                .Items.Add(tsb)
                '
                tsbSep = New ToolStripSeparator
                tsbSep.Name = "tsbSep4"
                .Items.Add(tsbSep)
                '
                tsb = New ToolStripButton
                tsb.Name = "tsbCerrar"
                tsb.Text = "Cerrar"
                tsb.Image = My.Resources.Recurso.cerrar24
                AddHandler tsb.Click, AddressOf tsmCerrar_Click
                .Items.Add(tsb)
                ' tsb is left on tsbBuscar rather than on the last button built, because Resize
                ' reads tsb.Checked.
                tsb = CType(.Items("tsbBuscar"), ToolStripButton)
            Else
                ' Disposing a ToolStripItem removes it from its owner's Items collection, which
                ' undoes each Add made above.
                .Items("tsbModificar").Dispose()
                .Items("tsbBuscar").Dispose()
                .Items("tsbSep3").Dispose()
                .Items("tsbImprimir").Dispose()
                .Items("tsbSep4").Dispose()
                .Items("tsbCerrar").Dispose()

            End If

            tsmSalir.Image = My.Resources.Recurso.salir24

        End With
    End Sub
    Private Sub frmPersonal_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Resize reads tsb.Checked, so tsb is set to tsbBuscar here before the layout is redone.
        tsb = CType(ts.Items("tsbBuscar"), ToolStripButton)
        tsb.Checked = True
        ' Resize is called directly because showing the form does not raise it again after the
        ' toggle is checked.
        frmPersonal_Resize(Me, New System.EventArgs)
        txtIdentificacion.Focus()
        ' Evaluar permisos de seleccion para el usuario

        If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.PERSONAL, g_strConexion, dgvTercero), ts, tsmRegistro, dgvTercero).PermisoSelect = False Then
            Me.Close()
        End If
        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True
    End Sub
    Private Sub dgvTercero_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvTercero.RowEnter
        ' Records the current row for tsmModificar_Click and tsmEliminar_Click.
        m_intRow = e.RowIndex
    End Sub
    Private Sub frmPersonal_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        On Error Resume Next
        '
        '   Visibilidad de los objetos
        '
        ' Localizacion de los objetos
        With Me.grp
            .Top = 0
            ' Centres the search panel. For example, a client width of 1000 and a grp width of 400
            ' give Left = 500 - 200 = 300.
            .Left = Me.ClientRectangle.Width / 2 - .Width / 2
            ' The panel is hidden first and made visible again below only when the search toggle
            ' is checked.
            .Visible = False
        End With
        '
        'Posición de acuerdo a la visibilidad de los objetos
        '
        If tsb.Checked = False Then
            With dgvTercero
                .SetBounds(0, 0, Me.ClientRectangle.Width, Me.ClientRectangle.Height)
            End With
        Else
            grp.Visible = True

            With dgvTercero
                ' The grid starts 4 px below the panel. A client height of 700 and a grp height of
                ' 120 give Top 124 and Height 576.
                .SetBounds(0, grp.Height + 4, Me.ClientRectangle.Width, Me.ClientRectangle.Height - grp.Height - 4)
            End With
        End If

    End Sub
    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        ' Ejecutar la búsqueda
        On Error GoTo Fin
        ' Any error jumps to Fin. Fin is also reached after a normal run, so f_blnError runs in
        ' both cases.
        BuscarPersonal()

        ' Actualizar barra
        If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.PERSONAL, g_strConexion, dgvTercero), ts, tsmRegistro, dgvTercero).PermisoSelect = False Then
            Me.Close()
        End If
Fin:
        f_blnError()
    End Sub
    Private Sub tsmNuevo_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The global flag is set to False before ShowDialog so the registration form opens in
        ' new-record mode.
        g_blnEditando = False
        frmPersonalRegistro.ShowDialog()

        If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.PERSONAL, g_strConexion, dgvTercero), ts, tsmRegistro, dgvTercero).PermisoSelect = False Then
            Me.Close()
        End If
    End Sub
    Private Sub tsmModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmModificar.Click
        ' Cargar los datos del registro seleccionado
        Dim dtb As DataTable

        ' Evaluar permisos de actualización para el usuario
        If f_ActBarraGeneral(f_Permiso("Actualizar", Variables.PERSONAL, g_strConexion, dgvTercero), ts, tsmRegistro, dgvTercero).PermisoUpdate = False Then
            Me.Close()
            Exit Sub
        End If

        If Me.dgvTercero.RowCount = 0 Then Exit Sub
        ' The full record is read again by the cod_ter of the selected grid row rather than taken
        ' from the grid cells.
        dtb = f_dtDataTable("SELECT * FROM view_tercero_personal WHERE cod_ter ='" & Replace(dgvTercero.Rows(m_intRow).Cells("cod_ter").Value.ToString, "'", "''") & "'", g_strConexion)

        With frmPersonalRegistro
            If dtb.Rows.Count > 0 Then
                .g_strCodigoTercero = dtb.Rows(0)("cod_ter")
                .txtIdentificacion.Text = dtb.Rows(0)("nit_ter")

                ' Asterisks are stripped from the stored name before it is shown for editing.
                .txtPersonal.Text = Replace(dtb.Rows(0)("nom_ter"), "*", "")


                f_intEncontrarCombo(.cboCargo, f_strNulo(dtb.Rows(0)("nom_cargo")))

                .cboCentro.Text = f_strNulo(dtb.Rows(0)("nom_centro_costo"))

                ' Formatted as dd/MM/yyyy to fit the date mask on the registration form.
                .mskFechaNacimiento.Text = (Format(dtb.Rows(0)("fec_nacimiento"), "dd/MM/yyyy"))

                ' Any value other than "M", including an empty one, selects Femenino.
                If dtb.Rows(0)("sex_tercero").ToString = "M" Then
                    .rbtMasculino.Checked = True
                Else
                    .rbtFemenino.Checked = True
                End If
                .txtTipo.Text = f_strNulo(dtb.Rows(0)("cod_tipo"))
                .txtDireccion.Text = f_strNulo(dtb.Rows(0)("dir_ter"))

                .txtTelefono.Text = f_strNulo(dtb.Rows(0)("tel_ter"))
                .txtEmail.Text = f_strNulo(dtb.Rows(0)("email"))
                '
                ' Estado

                If IsDBNull(dtb.Rows(0)("est_tercero")) Then
                    ' A null state selects index 3. Otherwise the stored value is shifted down by
                    ' one, so est_tercero 2 selects index 1.
                    .cboEstado.SelectedIndex = 3
                Else
                    .cboEstado.SelectedIndex = f_strNulo(dtb.Rows(0)("est_tercero") - 1)
                End If

                ' Fecha de ingreso
                .mskFechaIngreso.Text = (Format(dtb.Rows(0)("fec_ingreso"), "dd/MM/yyyy"))
            End If
            ' Edit mode is flagged before the dialog opens, even when no record was found.
            g_blnEditando = True
            .ShowDialog()

        End With

        ' Actualizar barra
        If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.PERSONAL, g_strConexion, dgvTercero), ts, tsmRegistro, dgvTercero).PermisoSelect = False Then
            Me.Close()
        End If
    End Sub
    Private Sub tsmEliminar_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Deshabilitar el registro seleccionado

        On Error GoTo Fin

        ' Evaluar permisos de eliminación para el usuario
        If f_ActBarraGeneral(f_Permiso("Eliminar", Variables.PERSONAL, g_strConexion, dgvTercero), ts, tsmRegistro, dgvTercero).PermisoDelete = False Then
            Me.Close()
            Exit Sub
        End If
        '
        If dgvTercero.RowCount = 0 Then Exit Sub

        ' Solicitar confirmación
        If MsgBox("Desea eliminar el registro seleccionado.", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.No Then Exit Sub

        ' The delete runs in a transaction on the shared cn connection. An error before Commit
        ' jumps to Fin, where DeshacerTransaccion receives g_Tran if f_blnError returns True.
        g_Tran = cn.BeginTransaction
        f_intSql("DELETE FROM tercero WHERE cod_ter ='" & Replace(dgvTercero.Rows(m_intRow).Cells("cod_ter").Value.ToString, "'", "''") & "'", cn, g_Tran)
        g_Tran.Commit()

        ' The row is removed from the grid, which is then rebound with m_strSQL, the query from
        ' the last search.
        dgvTercero.Rows.RemoveAt(m_intRow)

        With dgvTercero
            .DataSource = SqlS.f_dsDataSet(m_strSQL, "view_tercero", cn, Nothing)
            .DataMember = "view_tercero"
        End With

        ' Actualizar barra
        If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.PERSONAL, g_strConexion, dgvTercero), ts, tsmRegistro, dgvTercero).PermisoSelect = False Then
            Me.Close()
        End If
Fin:
        If f_blnError() Then
            DeshacerTransaccion(g_Tran)
        End If
    End Sub
    Private Sub tsmBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmBuscar.Click
        ' Ocultar o mostrar las etiquetas del buscador
        grp.Visible = Not grp.Visible

        ' tsb is looked up again by name so the Checked state Resize reads matches the panel that
        ' was just toggled.
        tsb = CType(ts.Items("tsbBuscar"), ToolStripButton)
        tsb.Checked = grp.Visible
        frmPersonal_Resize(Me, New System.EventArgs)

        txtIdentificacion.Focus()
    End Sub
    Private Sub tsmImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmImprimir.Click
        ' Imprimir la situación de los funcionarios.

        If f_ActBarraGeneral(f_Permiso("Seleccionar", Variables.PERSONAL, g_strConexion, dgvTercero), ts, tsmRegistro, dgvTercero).PermisoSelect = False Then
            Me.Close()
        End If
        On Error GoTo Fin
        With frmReporteNet
            ' A wait cursor is shown while the report loads; it is set back to the arrow before
            ' the dialog opens.
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            .Text = "Personal"
            With .g_Reporte
                'Se carga la ruta con el archivo rpt
                .Load(My.Application.Info.DirectoryPath & "\Reportes\personal.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
                'Igualamos las variables del reporte con las declaradas
                .DataDefinition.FormulaFields.Item("Entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
                .DataDefinition.FormulaFields.Item("Informacion").Text = "'" & UCase(g_strInformacion) & "'"

                ' The report data is filtered by cod_tipo equal to the text of TxtPersonalim, with
                ' quotes doubled.
                .SetDataSource(f_dtDataTable("SELECT * FROM  view_tercero_personal WHERE cod_tipo ='" & Replace(TxtPersonalim.Text, "'", "''") & "'", g_strConexion))

            End With
            Cursor.Current = Cursors.Arrow
            .ShowDialog()
        End With
Fin:
        f_blnError()
    End Sub
    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        ' Closes mdisysconfiguracion, not only this form.
        mdisysconfiguracion.Close()
    End Sub
    Private Sub tsmCerrar_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
    Private Sub frmPersonal_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Hides the shared toolbar and disposes the form once it has closed.
        ts.Visible = False
        Me.Dispose()
    End Sub
    Private Sub dgvTercero_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvTercero.CellContentClick

    End Sub
End Class
