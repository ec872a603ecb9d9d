''' <summary>
''' Lists clients from view_tercero_cliente (rows with cod_tipo 'C') in a grid, with a search panel
''' that can be shown or hidden, and opens edit, points, print and delete actions on the selected
''' row. While the form is active it adds its own buttons to the toolbar ts, and it clears them
''' again when deactivated. frm_Resize reads tsb.Checked to choose the layout, so tsb must end up
''' pointing at the Buscar button. Most actions first call f_Permiso and then f_ActBarraGeneral, and
''' either stop or close the form when the needed permission flag is False. Row actions read cod_ter
''' from the row whose index RowEnter last stored in m_intRow, then reload the record, fill a dialog
''' form, or delete it in a transaction.
''' </summary>
Public Class frmClientes
    ''' <summary>
    ''' Index of the grid row last entered. The Nuevo, Modificar and Eliminar actions read cod_ter
    ''' from this row.
    ''' </summary>
    Private m_intRow As Integer
    ''' <summary>
    ''' Set only by frm_Shown, so activations that happen before the form is first shown skip the
    ''' permission check in frm_Activated.
    ''' </summary>
    Private m_blnMostrado As Boolean
    Private m_strSQL As String
    ''' <summary>
    ''' Holds several toolbar buttons in turn while VisibleMenu runs. Between calls it points at the
    ''' Buscar button, whose Checked state frm_Resize and tsmBuscar_Click rely on.
    ''' </summary>
    Private WithEvents tsb As System.Windows.Forms.ToolStripButton
    Private tsbSep As System.Windows.Forms.ToolStripSeparator
    Private WithEvents tsbImprimir As System.Windows.Forms.ToolStripButton

#Region "Eventos del formulario"

    ''' <summary>
    ''' Rebuilds this form's toolbar buttons on every activation. Once the form has been shown, it
    ''' also rechecks select permission and closes the form if that permission is lost.
    ''' </summary>
    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        ts.Visible = True

        VisibleMenu()

        If m_blnMostrado = True Then

            Dim udtPermiso As clsPermiso = f_Permiso("Seleccionar", mdlVariable.CLIENTE, g_strConexion, Me.dgvDatos)

            udtPermiso = f_ActBarraGeneral(udtPermiso, ts, Me.tsmRegistro, Me.dgvDatos)

            If udtPermiso.PermisoSelect = False Then
                Me.Close()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Clearing the items here keeps the buttons from piling up, since VisibleMenu adds a fresh set
    ''' on every activation.
    ''' </summary>
    Private Sub frm_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate

        Call VisibleMenu(False)

    End Sub

    ''' <summary>
    ''' Closes before any layout or search happens if the user cannot select clients.
    ''' </summary>
    Private Sub frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        Dim udtPermiso As clsPermiso = f_Permiso("Seleccionar", mdlVariable.CLIENTE, g_strConexion, Me.dgvDatos)

        udtPermiso = f_ActBarraGeneral(udtPermiso, ts, Me.tsmRegistro, Me.dgvDatos)

        If udtPermiso.PermisoSelect = False Then
            Me.Close()
            Exit Sub
        End If

        On Error Resume Next

        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True

        ' The maximize above triggers frm_Resize, which hides grp while the Buscar button is
        ' unchecked. This toggle then opens the search panel and places the grid below it.
        Call tsmBuscar_Click(Nothing, Nothing)

    End Sub

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        On Error Resume Next

        Me.btnBuscar.Image = mdisysfacturacion.img.Images("buscardoc")

        On Error GoTo 0

        With Me.dgvDatos
            ' Grid columns come from the designer. BuscarRegistro fills cells by those column
            ' names, so generated columns are not wanted.
            .AutoGenerateColumns = False
        End With

    End Sub

    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ts.Visible = False

        Me.Dispose()

    End Sub

    ''' <summary>
    ''' Centres the search group at the top of the form. The grid fills all the space above the
    ''' status strip sst, or the space below grp plus a 4-pixel gap when grp is shown. Errors here
    ''' are skipped, so an early resize cannot raise.
    ''' </summary>
    Private Sub frm_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize

        On Error Resume Next

        With grp
            .Top = 0
            ' The Double result is rounded into Left. Example: client width 1000 and grp width 300
            ' give 500 − 150 = 350.
            .Left = Me.ClientRectangle.Width / 2 - .Width / 2
            .Visible = False
        End With

        ' tsb must be the Buscar button here. VisibleMenu and tsmBuscar_Click both leave it
        ' pointing there.
        If tsb.Checked = False Then
            With dgvDatos
                .SetBounds(0, 0, Me.ClientRectangle.Width, Me.ClientRectangle.Height - sst.Height)
            End With
        Else
            grp.Visible = True

            With dgvDatos
                ' Example: client height 600, grp height 120 and sst height 22 give top 124 and
                ' height 600 − 120 − 22 − 4 = 454.
                .SetBounds(0, grp.Height + 4, Me.ClientRectangle.Width, Me.ClientRectangle.Height - grp.Height - sst.Height - 4)
            End With
        End If

    End Sub

    Private Sub dgvDatos_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDatos.CellEnter

        ' CurrentRow.Index is zero-based, so entering the third of 250 rows shows "Registro: 3 de
        ' 250". FormatNumber adds group separators to large counts.
        stbRegistroXdeY.Text = "Registro: " & FormatNumber(dgvDatos.CurrentRow.Index + 1, 0) & " de " & FormatNumber(dgvDatos.RowCount, 0)

    End Sub

    Private Sub dgvDatos_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDatos.RowEnter

        m_intRow = e.RowIndex

    End Sub

    Private Sub dgvDatos_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvDatos.Leave

        stbRegistroXdeY.Text = ""

    End Sub

#End Region

#Region "Rutinas estandares"

    ''' <summary>
    ''' True adds Nuevo, Modificar, Buscar, Imprimir and Cerrar buttons with separators to ts and
    ''' sets the matching menu images. False removes every item from ts. Errors are skipped
    ''' throughout.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)

        On Error Resume Next

        With ts

            If Visible = True Then

                ' tsb is reused for each button. At the end of this block it is pointed back at the
                ' Buscar button.
                tsb = New System.Windows.Forms.ToolStripButton()
                tsb.Name = "tsbNuevo"
                tsb.Text = "Pagar Puntos"
                tsb.Image = mdisysfacturacion.img.Images("nuevo")
                AddHandler tsb.Click, AddressOf tsmNuevo_Click
                .Items.Add(tsb)
                tsmNuevo.Image = mdisysfacturacion.img.Images("nuevo")

                tsbSep = New System.Windows.Forms.ToolStripSeparator()
                tsbSep.Name = "tsbSep1"
                .Items.Add(tsbSep)

                tsb = New System.Windows.Forms.ToolStripButton()
                tsb.Name = "tsbModificar"
                tsb.Text = "Modificar"
                tsb.Image = mdisysfacturacion.img.Images("modificar")
                AddHandler tsb.Click, AddressOf tsmModificar_Click
                .Items.Add(tsb)
                Me.tsmModificar.Image = mdisysfacturacion.img.Images("modificar")

                tsbSep = New System.Windows.Forms.ToolStripSeparator()
                tsbSep.Name = "tsbSep2"
                .Items.Add(tsbSep)

                tsb = New System.Windows.Forms.ToolStripButton()
                tsb.Name = "tsbBuscar"
                tsb.Text = "Buscar"
                tsb.Image = mdisysfacturacion.img.Images("buscar")
                ' Gives the new Buscar button the current panel state, so a reactivated form keeps
                ' its toggle in step with grp.
                tsb.Checked = grp.Visible
                AddHandler tsb.Click, AddressOf tsmBuscar_Click
                .Items.Add(tsb)
                Me.tsmBuscar.Image = mdisysfacturacion.img.Images("buscar")

                tsbSep = New System.Windows.Forms.ToolStripSeparator()
                tsbSep.Name = "tsbSep3"
                .Items.Add(tsbSep)

                tsbImprimir = New System.Windows.Forms.ToolStripButton()
                tsbImprimir.Name = "tsbImprimir"
                tsbImprimir.Text = "Imprimir"
                tsbImprimir.Image = mdisysfacturacion.img.Images("imprimir")
                AddHandler tsbImprimir.Click, AddressOf tsmImprimir_Click
                .Items.Add(tsbImprimir)
                tsmImprimir.Image = mdisysfacturacion.img.Images("imprimir")

                tsbSep = New System.Windows.Forms.ToolStripSeparator()
                tsbSep.Name = "tsbSep4"
                .Items.Add(tsbSep)

                tsb = New System.Windows.Forms.ToolStripButton()
                tsb.Name = "tsbCerrar"
                tsb.Text = "Cerrar"
                tsb.Image = mdisysfacturacion.img.Images("cerrar")
                AddHandler tsb.Click, AddressOf tsmCerrar_Click
                .Items.Add(tsb)
                tsb = .Items("tsbBuscar")

            Else

                .Items.Clear()

            End If

            Me.tsmSalir.Image = mdisysfacturacion.img.Images("salir")

        End With

    End Sub

    ''' <summary>
    ''' Passes each filter textbox with the Checked state of its paired radio button. These same
    ''' radio buttons decide which column BuscarRegistro filters on.
    ''' </summary>
    Private Sub ActivarObjetos()

        With Me

            ActDes(.txtNit, .rbtNumDoc.Checked, Nothing, "Vacio", "Vacio")

            ActDes(.txtNombre, .rbtNombre.Checked, Nothing, "Vacio", "Vacio")

            ActDes(.txtRepresentante, .rbtRepresentante.Checked, Nothing, "Vacio", "Vacio")

            ActDes(.txtCiudad, .rbtCiudad.Checked, Nothing, "Vacio", "Vacio")

            ActDes(.txtDepartamento, .rbtDepartamento.Checked, Nothing, "Vacio", "Vacio")

        End With

    End Sub
    ''' <summary>
    ''' Prints the Cliente.rpt report from the Reportes folder next to the executable, after
    ''' checking select permission. Any error after loading starts jumps to Err_imp.
    ''' </summary>
    Private Sub Imprimir()

        Dim udtPermiso As clsPermiso
        Dim strSQL As String

        udtPermiso = f_Permiso("Seleccionar", mdlVariable.CLIENTE, g_strConexion, Me.dgvDatos)

        udtPermiso = f_ActBarraGeneral(udtPermiso, ts, Me.tsmRegistro, Me.dgvDatos)

        If udtPermiso.PermisoSelect = False Then
            Exit Sub
        End If

        On Error GoTo Err_imp

        With frmReporteNet
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            .Text = "Clientes"

            With .g_Reporte
                .Load(My.Application.Info.DirectoryPath & "\Reportes\Cliente.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)

                ' The values are wrapped in single quotes so the report formula receives them as
                ' string literals. The header is the form title with "Operaciones" replaced by a
                ' space.
                .DataDefinition.FormulaFields("entidad").Text = "'" & UCase(g_strNombreEntidad) & "'"
                .DataDefinition.FormulaFields("informacion").Text = "'" & UCase(g_strInformacion) & "'"
                .DataDefinition.FormulaFields("encabezado").Text = "'" & UCase(Replace(Me.Text, "Operaciones", " ")) & "'"

                ' The report data is filtered by the text in TxtPersonalCliente, not by the grid's
                ' search. Any single quotes in that text are doubled before it is placed inside
                ' the SQL literal.
                strSQL = "SELECT * FROM  view_tercero_cliente " & "WHERE cod_tipo ='" & TxtPersonalCliente.Text.Replace("'", "''") & "'"
                .SetDataSource(f_dtDataTable(strSQL, g_strConexion))

            End With

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Arrow

            .ShowDialog()
        End With

Salir_imp:

        Exit Sub

Err_imp:

        If f_blnError() = True Then
        End If

    End Sub
    ''' <summary>
    ''' Rebuilds the grid from a prefix search on whichever radio button is checked. The results are
    ''' limited to cod_tipo 'C' and sorted by the searched column.
    ''' </summary>
    Private Sub BuscarRegistro()

        Dim intCont As Integer = 0
        Dim strSQL As String
        Dim dt As DataTable
        Dim strNombreCampo As String = ""
        Dim x As DataGridViewRow

        dgvDatos.RowCount = 0
        stbTotalRegistros.Text = ""
        stbRegistroXdeY.Text = ""

        stbTotalRegistros.Text = "Realizando búsqueda..."
        ' Lets the status text repaint before the query blocks the UI thread.
        Application.DoEvents()

        strSQL = "SELECT * FROM view_tercero_cliente "

        If rbtNumDoc.Checked = True Then
            ' Prefix match with quotes doubled. For example, txtNit "900" gives WHERE nit_ter LIKE
            ' '900%', and a name such as O'Neil becomes 'O''Neil%'.
            strSQL &= "WHERE nit_ter LIKE '" & txtNit.Text.Replace("'", "''") & "%' "
            strNombreCampo = "nit_ter"
        ElseIf rbtNombre.Checked = True Then
            strSQL &= "WHERE nom_ter LIKE '" & txtNombre.Text.Replace("'", "''") & "%' "
            strNombreCampo = "nom_ter"
        ElseIf rbtRepresentante.Checked = True Then
            strSQL &= "WHERE rep_legal LIKE '" & txtRepresentante.Text.Replace("'", "''") & "%' "
            strNombreCampo = "rep_legal"
        ElseIf rbtCiudad.Checked = True Then
            strSQL &= "WHERE nom_mun LIKE '" & txtCiudad.Text.Replace("'", "''") & "%' "
            strNombreCampo = "nom_mun"
        ElseIf rbtDepartamento.Checked = True Then
            strSQL &= "WHERE nom_dep LIKE '" & txtDepartamento.Text.Replace("'", "''") & "%' "
            strNombreCampo = "nom_dep"
        End If

        strSQL &= " AND cod_tipo='C' "

        ' Sorts by the same column used in the filter, e.g. nom_ter when searching by name.
        strSQL &= "  ORDER BY " & strNombreCampo

        m_strSQL = strSQL

        dt = f_dtDataTable(strSQL, g_strConexion)

        ' With no matches the grid stays empty and the permission refresh at the end is skipped.
        If dt.Rows.Count = 0 Then
            stbTotalRegistros.Text = "No se encontraron coincidencias"
            Exit Sub
        End If

        stbTotalRegistros.Text = "Total registros: " & FormatNumber(dt.Rows.Count, 0)

        ' The loop sets Value from 0 up to Count − 1, which stays within this Maximum. Value is
        ' reset to 0 afterwards.
        pgb.Maximum = dt.Rows.Count

        For intCont = 0 To dt.Rows.Count - 1

            dgvDatos.Rows.Add()
            x = dgvDatos.Rows(dgvDatos.RowCount - 1)

            With x

                .Cells("cod_ter").Value = dt.Rows(intCont).Item("cod_ter")
                .Cells("nit_ter").Value = dt.Rows(intCont).Item("nit_ter")
                .Cells("nom_ter").Value = dt.Rows(intCont).Item("nom_ter")
                ' Columns that may be null pass through f_strNulo. The other columns are copied as
                ' they are.
                .Cells("rep_legal").Value = f_strNulo(dt.Rows(intCont).Item("rep_legal"))
                .Cells("tel_ter").Value = f_strNulo(dt.Rows(intCont).Item("tel_ter"))
                .Cells("fax_tercero").Value = f_strNulo(dt.Rows(intCont).Item("fax_tercero"))
                .Cells("dir_ter").Value = f_strNulo(dt.Rows(intCont).Item("dir_ter"))
                .Cells("email").Value = f_strNulo(dt.Rows(intCont).Item("email"))
                .Cells("nom_mun").Value = dt.Rows(intCont).Item("nom_mun")
                .Cells("nom_dep").Value = dt.Rows(intCont).Item("nom_dep")
                ' The grid's puntos column is filled from the view's cod_dependencia field.
                .Cells("puntos").Value = dt.Rows(intCont).Item("cod_dependencia")

            End With

            pgb.Value = intCont

        Next

        pgb.Value = 0

        If dgvDatos.Rows.Count > 0 Then
            dgvDatos.Focus()
        End If

        ' Permission and toolbar are refreshed again now that dgvDatos holds the new rows, since
        ' both calls receive the grid.
        Dim udtPermiso As clsPermiso = f_Permiso("Seleccionar", mdlVariable.CLIENTE, g_strConexion, Me.dgvDatos)

        udtPermiso = f_ActBarraGeneral(udtPermiso, ts, Me.tsmRegistro, Me.dgvDatos)

        If udtPermiso.PermisoSelect = False Then
            Me.Close()
        End If

    End Sub

#End Region

#Region "Radio buttons"

    Friend Sub btnBuscar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBuscar.Click

        ' Search errors go to f_blnError, and the permission refresh below still runs.
        Try

            Call BuscarRegistro()

        Catch ex As Exception

            If f_blnError() = True Then
            End If

        End Try

        Dim udtPermiso As clsPermiso = f_Permiso("Seleccionar", mdlVariable.CLIENTE, g_strConexion, Me.dgvDatos)

        udtPermiso = f_ActBarraGeneral(udtPermiso, ts, Me.tsmRegistro, Me.dgvDatos)

        If udtPermiso.PermisoSelect = False Then
            Me.Close()
        End If

    End Sub

    Private Sub rbt_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtNumDoc.CheckedChanged, _
                                                                                                rbtNombre.CheckedChanged, _
                                                                                                rbtRepresentante.CheckedChanged, _
                                                                                                rbtCiudad.CheckedChanged, rbtDepartamento.CheckedChanged
        ' CheckedChanged fires for both the radio button being cleared and the one being checked,
        ' so this runs twice for each switch.
        ActivarObjetos()

    End Sub

#End Region

#Region "Opciones del menú principal"

    ''' <summary>
    ''' Wired to the toolbar button labelled "Pagar Puntos". It needs update permission and at least
    ''' one grid row. It opens frmbonoregistro for the selected client with g_blnEditando set to
    ''' False.
    ''' </summary>
    Private Sub tsmNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNuevo.Click

        On Error GoTo Err_nuevo

        Dim udtPermiso As clsPermiso = f_Permiso("modificar", mdlVariable.CLIENTE, g_strConexion, Me.dgvDatos)

        udtPermiso = f_ActBarraGeneral(udtPermiso, ts, Me.tsmRegistro, Me.dgvDatos)

        If udtPermiso.PermisoUpdate = False Then
            GoTo Salir_nuevo
        End If
        If dgvDatos.Rows.Count = 0 Then
            GoTo Salir_nuevo
        End If

        g_blnEditando = False

        Dim dt As DataTable, sql As String

        ' Reloads the selected client by its cod_ter instead of trusting the grid cells. Quotes in
        ' the key are doubled.
        sql = "SELECT * FROM view_tercero_cliente WHERE cod_ter ='" & Convert.ToString(dgvDatos.Rows(m_intRow).Cells("cod_ter").Value).Replace("'", "''") & "'"
        dt = f_dtDataTable(sql, g_strConexion)

        If dt.Rows.Count > 0 Then
            With frmbonoregistro
                ' The EndsWith check keeps the suffix from being added again each time the same
                ' form instance is reused.
                If Not .Text.EndsWith(" (modificando)") Then .Text = .Text & " (modificando)"
                .txtIde.Text = dt.Rows(0).Item("cod_ter")
                .txtIdentificacion.Text = dt.Rows(0).Item("nit_ter")
                .txtCliente.Text = dt.Rows(0).Item("nom_ter")
                .txtRepresentanteLegal.Text = f_strNulo(dt.Rows(0).Item("rep_legal"))
                .txtTelefonos.Text = f_strNulo(dt.Rows(0).Item("tel_ter"))
                .txtFax.Text = f_strNulo(dt.Rows(0).Item("fax_tercero"))
                .txtDireccion.Text = f_strNulo(dt.Rows(0).Item("dir_ter"))
                .txtCorreo.Text = f_strNulo(dt.Rows(0).Item("email"))

                .txtpuntosacumulados.Text = f_strNulo(dt.Rows(0).Item("cod_dependencia"))

                Dim prueba As String = f_strNulo(dt.Rows(0).Item("cod_dependencia"))
                ' A client whose cod_dependencia is "0" gets a message and the dialog is not
                ' shown. The fields above have already been filled by then.
                If prueba = "0" Then
                    MessageBox.Show("El cliente seleccionado no pose puntos disponibles", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If

                .ShowDialog()
            End With
        End If

Salir_nuevo:

        Exit Sub

Err_nuevo:

        If f_blnError() = True Then
        End If

    End Sub

    Private Sub tsmCerrar_Click(sender As Object, e As EventArgs) Handles tsmCerrar.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Opens frmClientesRegistro for the selected client with g_blnEditando set to True. The
    ''' department and city combos are chosen by matching the names stored in the view.
    ''' </summary>
    Private Sub tsmModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmModificar.Click

        On Error GoTo Err_modificar

        Dim udtPermiso As clsPermiso = f_Permiso("modificar", mdlVariable.CLIENTE, g_strConexion, Me.dgvDatos)

        udtPermiso = f_ActBarraGeneral(udtPermiso, ts, Me.tsmRegistro, Me.dgvDatos)

        If udtPermiso.PermisoUpdate = False Then
            GoTo Salir_modificar
        End If

        g_blnEditando = True

        Dim dt As DataTable, sql As String

        sql = "SELECT * FROM view_tercero_cliente WHERE cod_ter ='" & Convert.ToString(dgvDatos.Rows(m_intRow).Cells("cod_ter").Value).Replace("'", "''") & "'"
        dt = f_dtDataTable(sql, g_strConexion)

        If dt.Rows.Count > 0 Then
            With frmClientesRegistro
                If Not .Text.EndsWith(" (modificando)") Then .Text = .Text & " (modificando)"
                .txtIde.Text = dt.Rows(0).Item("cod_ter")
                .txtIdentificacion.Text = dt.Rows(0).Item("nit_ter")
                .txtCliente.Text = dt.Rows(0).Item("nom_ter")
                .txtRepresentanteLegal.Text = f_strNulo(dt.Rows(0).Item("rep_legal"))
                .txtTelefonos.Text = f_strNulo(dt.Rows(0).Item("tel_ter"))
                .txtFax.Text = f_strNulo(dt.Rows(0).Item("fax_tercero"))
                .txtDireccion.Text = f_strNulo(dt.Rows(0).Item("dir_ter"))
                .txtCorreo.Text = f_strNulo(dt.Rows(0).Item("email"))

                f_intEncontrarCombo(.cboDepartamento, dt.Rows(0).Item("nom_dep"))

                f_intEncontrarCombo(.cboCiudad, dt.Rows(0).Item("nom_mun"))

                .ShowDialog()

            End With

        End If

Salir_modificar:

        Exit Sub

Err_modificar:

        If f_blnError() = True Then
        End If

    End Sub

    ''' <summary>
    ''' Needs delete permission and a Yes answer. The confirmation defaults to No through Button2.
    ''' </summary>
    Private Sub tsmEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEliminar.Click

        Dim udtPermiso As clsPermiso = f_Permiso("eliminar", mdlVariable.CLIENTE, g_strConexion, Me.dgvDatos)

        Dim udtResultado As clsPermiso = f_ActBarraGeneral(udtPermiso, ts, Me.tsmRegistro, Me.dgvDatos)

        If udtResultado.PermisoDelete = False Then
            Exit Sub
        End If

        Try

            If MessageBox.Show("Desea eliminar el registro seleccionado?", g_strApp,
                               MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                               MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then

                Exit Sub

            End If

            ' The DELETE on tercero runs inside a transaction on cn. On an error that f_blnError
            ' reports as True, DeshacerTransaccion is given g_Tran.
            g_Tran = cn.BeginTransaction()

            Dim strSQL As String

            With dgvDatos
                strSQL = "DELETE FROM tercero " &
                  "WHERE cod_ter ='" & Convert.ToString(.Rows(m_intRow).Cells("cod_ter").Value).Replace("'", "''") & "' "

                f_intSQL(strSQL, cn, g_Tran)

                ' The grid row is removed before Commit, so m_intRow still refers to the deleted
                ' row when the key is read above.
                .Rows.RemoveAt(m_intRow)
            End With

            g_Tran.Commit()

        Catch ex As Exception

            If f_blnError() = True Then
                Call DeshacerTransaccion(g_Tran)
            End If

        End Try

        ' Refreshes the toolbar from the grid after the row has been removed.
        udtPermiso = f_Permiso("seleccionar", mdlVariable.CLIENTE, g_strConexion, Me.dgvDatos)

        udtResultado = f_ActBarraGeneral(udtPermiso, ts, Me.tsmRegistro, Me.dgvDatos)

        If udtResultado.PermisoSelect = False Then
        End If

    End Sub

    ''' <summary>
    ''' Toggles the search panel. tsb is looked up again by name so the Buscar button's Checked
    ''' state follows grp. The layout is then redone through frm_Resize, and focus moves to the
    ''' first filter box.
    ''' </summary>
    Private Sub tsmBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmBuscar.Click

        grp.Visible = Not grp.Visible

        tsb = ts.Items("tsbBuscar")
        tsb.Checked = grp.Visible

        Me.frm_Resize(Me, New System.EventArgs())

        Me.txtNit.Focus()

    End Sub

    Private Sub tsmImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmImprimir.Click

        Call Imprimir()

    End Sub

    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click

        ' Closes the mdisysfacturacion form itself, not only this child form.
        mdisysfacturacion.Close()

    End Sub

#End Region

    Private Sub dgvDatos_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDatos.CellContentClick

    End Sub
End Class
