' Shows the vendedor table in the grid dgvCargo and lets the user add, modify, delete, refresh and
' print its rows from menu items and from toolbar buttons. While the form is active, the buttons
' are added to the shared strip Variables.ts, and they are removed again when it deactivates.
' Every action first passes SqlS.f_Permiso into SqlS.f_ActBarraGeneral for the matching action on
' Variables.CARGO and checks the returned flag. The row last entered in the grid, kept in
' m_intRow, is the row that modify and delete act on. New and modify open frmvendedorregistro
' modally, with g_blnEditando telling the two cases apart.
Imports System.Data.SqlClient
Public Class frmvendedor

	Private m_strSQL As String
	''' <summary>
	''' Holds the row index from dgvCargo_RowEnter; modify and delete read the selected record's key
	''' from this row.
	''' </summary>
	Private m_intRow As Integer
	''' <summary>
	''' Stays False until Shown runs, so the first Activated skips the permission check that Shown
	''' performs itself.
	''' </summary>
	Private m_blnMostrado As Boolean

	Private WithEvents tsb As ToolStripButton
	Private tsbSep As ToolStripSeparator

	''' <summary>
	''' With True, builds the buttons on the shared strip and wires each one by AddHandler to the
	''' same handler as its menu item, so toolbar and menu behave alike. With False, disposes items
	''' by name. On Error Resume Next keeps one failing step from stopping the remaining ones.
	''' Activated and Deactivate call this in pairs, so each activation starts from an empty set and
	''' buttons do not pile up.
	''' </summary>
	Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)

		On Error Resume Next

		With Variables.ts

			If Visible = True Then

				tsb = New ToolStripButton
				tsb.Name = "tsbNuevo"
				tsb.Text = "Nuevo"
                tsb.Image = My.Resources.Recurso.nuevo24

                AddHandler tsb.Click, AddressOf tsmNuevo_Click
				.Items.Add(tsb)

                tsmNuevo.Image = My.Resources.Recurso.nuevo24

				tsbSep = New ToolStripSeparator
				tsbSep.Name = "tsbSep1"
				.Items.Add(tsbSep)

				tsb = New ToolStripButton
				tsb.Name = "tsbModificar"
				tsb.Text = "Modificar"
                tsb.Image = My.Resources.Recurso.modificar24

                AddHandler tsb.Click, AddressOf tsmModificar_Click
				.Items.Add(tsb)

                tsmModificar.Image = My.Resources.Recurso.modificar24

				tsb = New ToolStripButton
				tsb.Name = "tsbEliminar"
				tsb.Text = "Eliminar"
                tsb.Image = My.Resources.Recurso.eliminar24

                AddHandler tsb.Click, AddressOf tsmEliminar_Click
				.Items.Add(tsb)

                tsmEliminar.Image = My.Resources.Recurso.eliminar24

				tsbSep = New ToolStripSeparator
				tsbSep.Name = "tsbSep3"
				.Items.Add(tsbSep)

				tsb = New ToolStripButton
				tsb.Name = "tsbRefrescar"
				tsb.Text = "Refrescar"
                tsb.Image = My.Resources.Recurso.refrescar24

                AddHandler tsb.Click, AddressOf tsmRefrescar_Click
				.Items.Add(tsb)

                tsmRefrescar.Image = My.Resources.Recurso.refrescar24

				tsbSep = New ToolStripSeparator
				tsbSep.Name = "tsbSep4"
				.Items.Add(tsbSep)

				tsb = New ToolStripButton
				tsb.Name = "tsbImprimir"
				tsb.Text = "Imprimir"
                tsb.Image = My.Resources.Recurso.imprimir24

                AddHandler tsb.Click, AddressOf tsmImprimir_Click
				.Items.Add(tsb)

                tsmImprimir.Image = My.Resources.Recurso.imprimir24

				tsbSep = New ToolStripSeparator
				tsbSep.Name = "tsbSep5"
				.Items.Add(tsbSep)

				tsb = New ToolStripButton
				tsb.Name = "tsbCerrar"
				tsb.Text = "Cerrar"
                tsb.Image = My.Resources.Recurso.cerrar24

                AddHandler tsb.Click, AddressOf tsmCerrar_Click
				.Items.Add(tsb)

			Else

				' Items are looked up by Name, so these strings must match the names given when
				' the buttons are built above.
				.Items("tsbNuevo").Dispose()
				.Items("tsbSep1").Dispose()
				.Items("tsbModificar").Dispose()
				.Items("tsbEliminar").Dispose()
				.Items("tsbSep2").Dispose()
				.Items("tsbBuscar").Dispose()
				.Items("tsbSep3").Dispose()
				.Items("tsbImprimir").Dispose()
				.Items("tsbSep4").Dispose()
				.Items("tsbRefrescar").Dispose()
				.Items("tsbSep5").Dispose()
				.Items("tsbCerrar").Dispose()

			End If

            tsmSalir.Image = My.Resources.Recurso.salir24

        End With

	End Sub


	''' <summary>
	''' Checks select permission and leaves without reloading if it is denied; otherwise it reloads
	''' the grid and applies the bar state again.
	''' </summary>
	Sub Refrescar()

        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.CARGO, g_strConexion, dgvCargo), ts, tsmRegistro, dgvCargo).PermisoSelect Then
            Exit Sub
        End If

        LLenarCargo()
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.CARGO, g_strConexion, dgvCargo), ts, tsmRegistro, dgvCargo).PermisoSelect Then
        End If

	End Sub


	''' <summary>
	''' Hides the shared strip and disposes the buttons added in Activated.
	''' </summary>
	Private Sub frmvendedor_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate

		ts.Visible = False

		VisibleMenu(False)


	End Sub

	Private Sub frmvendedor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

		With dgvCargo

			' Only the columns defined on the grid are shown; binding fills them by their data
			' property names.
			.AutoGenerateColumns = False

		End With

		LLenarCargo()

	End Sub

	''' <summary>
	''' Binds the grid to the DataSet returned for table "vendedor", ordered by nom_vendedor. On
	''' success, control falls through to L0 as well, so f_blnError runs on both paths.
	''' </summary>
	Private Sub LLenarCargo()

		On Error GoTo L0

		With dgvCargo

			.DataSource = f_dsDataSet("SELECT * FROM vendedor ORDER BY nom_vendedor", "vendedor", cn)
			.DataMember = "vendedor"
			.Refresh()

		End With
L0:
		f_blnError()

	End Sub


	Private Sub frmvendedor_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

		ts.Visible = True

		VisibleMenu()

		If m_blnMostrado Then

            ' Only after the first display: if select permission is now denied, the form closes.
            If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.CARGO, g_strConexion, dgvCargo), ts, tsmRegistro, dgvCargo).PermisoSelect Then
                Me.Close()
                Exit Sub
            End If

        End If

	End Sub

	Private Sub dgvCargo_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCargo.RowEnter

		m_intRow = e.RowIndex

	End Sub

	''' <summary>
	''' Even when permission is denied and the form is disposed, the flag is still set and the
	''' window is maximized afterwards.
	''' </summary>
	Private Sub frmvendedor_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.CARGO, g_strConexion, dgvCargo), ts, tsmRegistro, dgvCargo).PermisoSelect Then
            Me.Dispose()
        End If

		m_blnMostrado = True
		Me.WindowState = FormWindowState.Maximized

	End Sub

	Private Sub frmvendedor_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

		' Hides the shared strip, which Activated made visible.
		Variables.ts.Visible = False
		Me.Dispose()
	End Sub

    ''' <summary>
    ''' Needs insert permission. g_blnEditando is cleared before the modal dialog opens; Modificar
    ''' sets it True. After the dialog returns, select permission is checked again to refresh the
    ''' bar.
    ''' </summary>
    Private Sub tsmNuevo_Click(sender As Object, e As System.EventArgs) Handles tsmNuevo.Click

        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Insertar", Variables.CARGO, g_strConexion, dgvCargo), ts, tsmRegistro, dgvCargo).PermisoInsert Then
            Me.Dispose()
            Exit Sub
        End If
        g_blnEditando = False

        frmvendedorregistro.ShowDialog()
        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.CARGO, g_strConexion, dgvCargo), ts, tsmRegistro, dgvCargo).PermisoSelect Then
            Me.Dispose()
        End If

    End Sub

	''' <summary>
	''' Steps run in order: delete permission, a guard for an empty grid, then a Yes/No confirmation
	''' whose default is No. Only after that does the delete run inside a transaction on cn. On any
	''' error, control jumps to L0, and if f_blnError returns True, g_Tran is rolled back.
	''' </summary>
	Private Sub tsmEliminar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click

		On Error GoTo L0

        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Eliminar", Variables.CARGO, g_strConexion, dgvCargo), ts, tsmRegistro, dgvCargo).PermisoDelete Then
            Me.Dispose()
            Exit Sub
        End If

		If dgvCargo.RowCount = 0 Then
			Exit Sub
		End If

		If MsgBox("Desea eliminar el registro seleccionado.", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, My.Application.Info.ProductName) = MsgBoxResult.No Then
			Exit Sub
        End If

        g_Tran = cn.BeginTransaction
        ' Single quotes in the key are doubled, so a value a'b is sent as 'a''b'. The key is read
        ' from the cod_cargo cell of row m_intRow.
        SqlS.f_intSQL("DELETE FROM vendedor WHERE ide_vendedor ='" + dgvCargo.Rows(m_intRow).Cells("cod_cargo").Value.ToString.Replace("'", "''") + "'", cn, g_Tran)
        g_Tran.Commit()

        ' The row is removed from the grid at once, then the grid is rebound from the database so
        ' it matches the table.
        dgvCargo.Rows.RemoveAt(m_intRow)

        With dgvCargo
            .DataSource = f_dsDataSet("SELECT * FROM vendedor ORDER BY nom_vendedor", "vendedor", cn)
            .DataMember = "vendedor"
        End With

        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.CARGO, g_strConexion, dgvCargo), ts, tsmRegistro, dgvCargo).PermisoSelect Then
            Me.Dispose()
        End If

L0:
        If f_blnError() Then
            SqlS.DeshacerTransaccion(g_Tran)
        End If

    End Sub

    ''' <summary>
    ''' Needs only select permission. The report file is loaded from the Reportes folder beside the
    ''' application. Its data comes from a fresh query over g_strConexion instead of the grid.
    ''' </summary>
    Private Sub tsmImprimir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmImprimir.Click

        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.CARGO, g_strConexion, dgvCargo), ts, tsmRegistro, dgvCargo).PermisoSelect Then
            Exit Sub
        End If

        On Error GoTo L0

        With frmReporteNet

            Cursor.Current = Cursors.WaitCursor

            .Text = "Vendedor"

            With .g_Reporte

                .Load(My.Application.Info.DirectoryPath & "\Reportes\vendedor.rpt")
                ' The text is wrapped in single quotes so the formula receives an uppercased
                ' string literal.
                .DataDefinition.FormulaFields("Entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
                .DataDefinition.FormulaFields("Informacion").Text = "'" & UCase(g_strInformacion) & "'"
                .SetDataSource(f_dtDataTable("SELECT * FROM  vendedor ", g_strConexion))

            End With

            ' The wait cursor covers only loading; it is reset before the modal viewer opens.
            Cursor.Current = Cursors.Arrow
            .ShowDialog()

        End With

L0:
        f_blnError()

    End Sub

    ''' <summary>
    ''' Reads the selected record again by its key and copies five columns into the registration
    ''' form's text boxes. txtCodigo is first passed to ActDes with False. If no row is found, the
    ''' dialog still opens in edit mode with whatever its fields already held.
    ''' </summary>
    Private Sub tsmModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmModificar.Click

        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Actualizar", Variables.CARGO, g_strConexion, dgvCargo), ts, tsmRegistro, dgvCargo).PermisoUpdate Then
            Me.Dispose()
            Exit Sub
        End If

        If dgvCargo.RowCount = 0 Then
            Exit Sub
        End If

        Dim dt As DataTable
        dt = f_dtDataTable("SELECT * FROM vendedor WHERE ide_vendedor ='" + dgvCargo.Rows(m_intRow).Cells("cod_cargo").Value.ToString.Replace("'", "''") + "'", g_strConexion)

        With frmvendedorregistro
            If dt.Rows.Count > 0 Then

                ActDes(.txtCodigo, False, , "Vacio", "Vacio")
                .txtCodigo.Text = dt.Rows(0).Item("ide_vendedor").ToString
                .txtCargo.Text = dt.Rows(0).Item("nom_vendedor").ToString
                .txtnivel.Text = dt.Rows(0).Item("dir_vendedor").ToString
                .txttelf.Text = dt.Rows(0).Item("tel_vendedor").ToString
                .txtcel.Text = dt.Rows(0).Item("cel_vendedor").ToString
            End If

            g_blnEditando = True
            .ShowDialog()

        End With

        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.CARGO, g_strConexion, dgvCargo), ts, tsmRegistro, dgvCargo).PermisoSelect Then
            Me.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Has no Handles clause; it runs only through the AddHandler on the toolbar button tsbCerrar.
    ''' </summary>
    Private Sub tsmCerrar_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Me.Close()

    End Sub

    Private Sub tsmSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmSalir.Click

        ' Closes mdisysconfiguracion rather than this form.
        mdisysconfiguracion.Close()

    End Sub

    ''' <summary>
    ''' Reloads first, then checks select permission, and closes the form if it is denied.
    ''' </summary>
    Private Sub tsmRefrescar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmRefrescar.Click

        LLenarCargo()

        If Not SqlS.f_ActBarraGeneral(SqlS.f_Permiso("Seleccionar", Variables.CARGO, g_strConexion, dgvCargo), ts, tsmRegistro, dgvCargo).PermisoSelect Then
            Me.Close()
        End If

    End Sub

    Private Sub dgvCargo_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvCargo.CellContentClick

    End Sub
End Class
