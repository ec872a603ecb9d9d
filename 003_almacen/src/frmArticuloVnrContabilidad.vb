''' <summary>
''' Lets a user list articles from view_alm_articulo_vnr_contabilidad by code or name prefix,
''' optionally within a chosen group and subgroup, fill accounting and expense fields into every
''' listed row, and save them. The grid dgvArticulo is the shared state throughout. A search loads
''' it, the debit code lookup fills the account name, and assignment writes debit, credit, price and
''' expense values into each row. Button1 then derives valor_gasto and vnr, and the save writes each
''' row back inside one transaction. Toolbar buttons are added on Activated and disposed on
''' Deactivate, and the select permission is checked on Shown and again on each later activation.
''' </summary>
Public Class frmArticulovnrContabilidad
    ''' <summary>
    ''' Query text built by BuscarArticulo, started again from the bare SELECT on every search.
    ''' </summary>
    Private m_strSQL As String
    Private m_intRow As Integer
    ''' <summary>
    ''' Stays False until the Shown handler has run, so Activated skips the permission check on the
    ''' first activation, which Shown already performs.
    ''' </summary>
    Private m_blnMostrado As Boolean
    ''' <summary>
    ''' One button variable reused for each toolbar button VisibleMenu creates; click handlers are
    ''' attached with AddHandler, not through WithEvents.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    Dim tsbSep As ToolStripSeparator
    ''' <summary>
    ''' The group combo is filled at construction; the subgroup combo is filled only later, when a
    ''' group is selected.
    ''' </summary>
    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        LlenarObjeto("alm_grupo", "cod_grupo + ' -> ' + nom_grupo", "cod_grupo", "", "nom_grupo", cboGrupo, g_strConexion, -1)
    End Sub
    ''' <summary>
    ''' Returns True only when the grid has at least one row and every row has both debito_codigo
    ''' and debito_cuenta set. Any Exit Function leaves the default False, so with three rows where
    ''' the second lacks debito_cuenta, the save stops after the message.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        Dim i As Integer
        With dgvArticulo
            If .RowCount = 0 Then
                MsgBox("No exiten datos para guardar.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                Exit Function
            End If
        End With
        With dgvArticulo
            For i = 0 To .RowCount - 1
                If .Rows(i).Cells("debito_codigo").Value = Nothing Then
                    MsgBox("Debe asignar el código debito a cada artículo seleccionado.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                    txtCodigoDebito.Focus()
                    Exit Function
                End If
            Next
        End With
        With dgvArticulo
            For i = 0 To .RowCount - 1
                If .Rows(i).Cells("debito_cuenta").Value = Nothing Then
                    MsgBox("Debe asignar el código debito a cada artículo seleccionado.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                    txtCodigoDebito.Focus()
                    Exit Function
                End If
            Next
        End With
        f_blnDatosCorrectos = True
    End Function
    ''' <summary>
    ''' Pairs with Activated so this form's toolbar buttons exist only while the form is active.
    ''' </summary>
    Private Sub frmArticulovnrContabilidad_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        VisibleMenu(False)
    End Sub
    ''' <summary>
    ''' After the first show, every reactivation asks f_Permiso again and closes the form when
    ''' PermisoSelect is not granted.
    ''' </summary>
    Public Overloads Sub frmArticulovnrContabilidad_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Dim poPermisos As clsPermiso
        ts.Visible = True
        VisibleMenu(True)
        If m_blnMostrado Then
            poPermisos = f_Permiso("Seleccionar", "1404", g_strConexion)
            If Not poPermisos.PermisoSelect Then Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Enables only the search box that matches the checked radio button; both radio handlers call
    ''' this.
    ''' </summary>
    Private Sub ActivarObjetos()
        ActDes(txtCodigo, rbtCodigo.Checked, Nothing, "Vacio", "Vacio")
        ActDes(txtArticulo, rbtArticulo.Checked, Nothing, "Vacio", "Vacio")
    End Sub
    ''' <summary>
    ''' Builds a prefix filter on code or name, adds a subgroup filter when the subgroup combo has
    ''' text, and always excludes con_devolutivo 'XXX'. Single quotes are doubled. For code A1 with
    ''' no subgroup the query ends WHERE cod_articulo LIKE 'A1%' AND con_devolutivo&lt;&gt;'XXX'. If
    ''' neither radio button is checked, no WHERE clause is added.
    ''' </summary>
    Public Sub BuscarArticulo()
        m_strSQL = "SELECT * FROM view_alm_articulo_vnr_contabilidad "
        ' The test reads the combo text, but the subgroup value is read from Items(SelectedIndex),
        ' so any text present must come from a list selection.
        If cboSubgrupo.Text = "" Then
            If rbtCodigo.Checked Then
                m_strSQL += "WHERE  cod_articulo LIKE '" & Replace(Me.txtCodigo.Text, "'", "''") & "%'  AND con_devolutivo<>'XXX'"
            ElseIf rbtArticulo.Checked Then
                m_strSQL += "WHERE nom_articulo LIKE '" & Replace(Me.txtArticulo.Text, "'", "''") & "%' AND con_devolutivo<>'XXX'"
            End If
        Else
            If rbtCodigo.Checked Then
                m_strSQL = m_strSQL & "WHERE  cod_articulo LIKE '" & Replace(Me.txtCodigo.Text, "'", "''") & "%'  AND " & _
                                     "cod_subgrupo='" & Replace(Me.cboSubgrupo.Items(Me.cboSubgrupo.SelectedIndex).itemdata & "", "'", "''") & "'and " & _
                                    "con_devolutivo<>'XXX'"
            ElseIf rbtArticulo.Checked Then
                m_strSQL = m_strSQL & "WHERE nom_articulo LIKE '" & Replace(Me.txtArticulo.Text, "'", "''") & "%' AND " & _
                                    "cod_subgrupo='" & Replace(Me.cboSubgrupo.Items(Me.cboSubgrupo.SelectedIndex).itemdata & "", "'", "''") & "'and " & _
                                    "con_devolutivo<>'XXX'"
            End If

        End If
        ' Unbinding first lets RowCount be reset, which a DataGridView allows only while it has no
        ' DataSource.
        dgvArticulo.DataSource = Nothing
        dgvArticulo.Enabled = True
        dgvArticulo.RowCount = 0
        dgvArticulo.DataSource = f_dsDataSet(m_strSQL, "view_alm_articulo_vnr_contabilidad", cn, Nothing)
        ' DataMember must match the table name passed to f_dsDataSet on the line above.
        dgvArticulo.DataMember = "view_alm_articulo_vnr_contabilidad"
        ' Debit entry, the account selector and Asignar are enabled only when the search returned
        ' rows, so assignment never runs on an empty grid.
        If dgvArticulo.RowCount > 0 Then
            ActDes(txtCodigoDebito, True, Nothing, "Vacio", "Vacio")
            btnSeleccionarCodigoDebito.Enabled = True
            btnAsignar.Enabled = True
        Else
            ActDes(txtCodigoDebito, False, Nothing, "Vacio", "Vacio")
            btnSeleccionarCodigoDebito.Enabled = False
            btnAsignar.Enabled = False
        End If
        f_blnError("")
    End Sub
    Private Sub rbtCodigo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtCodigo.CheckedChanged
        ActivarObjetos()
    End Sub
    Private Sub rbtArticulo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtArticulo.CheckedChanged
        ActivarObjetos()
    End Sub
    Private Sub frmArticulovnrContabilidad_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Image loading errors are ignored so a missing image key cannot stop the form from
        ' loading.
        On Error Resume Next
        btnBuscar.Image = frmImg.img.Images.Item("Buscar")
        btnAsignar.Image = frmImg.img.Images.Item("flecha_abajo")
        On Error GoTo 0
        With dgvArticulo
            ' Only designer columns are shown; the code reads cells by name, so those named
            ' columns must exist in the designer.
            .AutoGenerateColumns = False
        End With
    End Sub
    ''' <summary>
    ''' With True, adds Guardar, a separator and Cerrar to the toolbar ts. With False, disposes
    ''' items by name from a fixed list, including names this form never adds. On Error Resume Next
    ''' lets each missing name pass, because Items(name) then yields Nothing and Dispose raises an
    ''' error.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        Dim objMenu As ToolStrip
        On Error Resume Next
        objMenu = ts
        If Visible = True Then
            Me.tsb = New System.Windows.Forms.ToolStripButton
            Me.tsb.Name = "tsbGuardar"
            Me.tsb.Text = "Guardar"
            Me.tsb.Image = frmImg.img.Images("guardar")
            ' The toolbar Guardar button runs the same handler as the tsmGuardar menu item.
            AddHandler Me.tsb.Click, AddressOf Me.tsmGuardar_Click
            objMenu.Items.Add(Me.tsb)
            tsmGuardar.Image = frmImg.img.Images("guardar")

            Me.tsbSep = New System.Windows.Forms.ToolStripSeparator
            Me.tsbSep.Name = "tsbSep2"
            objMenu.Items.Add(Me.tsbSep)


            ' Reassigning tsb does not remove the first button; it stays in the toolbar with its
            ' handler.
            Me.tsb = New System.Windows.Forms.ToolStripButton
            Me.tsb.Name = "tsbCerrar"
            Me.tsb.Text = "Cerrar"
            Me.tsb.Image = frmImg.img.Images("cerrar")
            AddHandler Me.tsb.Click, AddressOf Me.tsmCerrar_Click
            objMenu.Items.Add(Me.tsb)
            tsmCerrar.Image = frmImg.img.Images("cerrar")
        Else
            objMenu.Items("tsbNuevo").Dispose()
            objMenu.Items("tsbSep1").Dispose()
            objMenu.Items("tsbGuardar").Dispose()
            objMenu.Items("tsbSep2").Dispose()
            objMenu.Items("tsbModificar").Dispose()
            objMenu.Items("tsbSep3").Dispose()
            objMenu.Items("tsbBuscar").Dispose()
            objMenu.Items("tsbSep4").Dispose()
            objMenu.Items("tsbImprimir").Dispose()
            objMenu.Items("tsbSep5").Dispose()
            objMenu.Items("tsbInsertarFila").Dispose()
            objMenu.Items("tsbEliminarFila").Dispose()
            objMenu.Items("tsbInsertarFila").Dispose()
            objMenu.Items("tsbSep6").Dispose()
            objMenu.Items("tsbCerrar").Dispose()
        End If
        ' Runs on both branches, so the Salir image is set whether buttons are added or removed.
        tsmSalir.Image = frmImg.img.Images("salir")
        objMenu = Nothing
    End Sub
    ''' <summary>
    ''' Closes the form when select permission is missing; otherwise it maximises the form and sets
    ''' m_blnMostrado so later activations repeat the check.
    ''' </summary>
    Private Sub frmArticulovnrContabilidad_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim poPermisos As clsPermiso
        poPermisos = f_Permiso("Seleccionar", "1404", g_strConexion)
        If Not poPermisos.PermisoSelect Then Me.Close()
        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True
    End Sub
    Private Sub frmArticulovnrContabilidad_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

    End Sub
    ''' <summary>
    ''' Records the index of the row that becomes current in the grid.
    ''' </summary>
    Private Sub dgvArticulo_RowEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvArticulo.RowEnter
        m_intRow = e.RowIndex
    End Sub
    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        ' Errors raised inside BuscarArticulo jump to L0 so f_blnError handles them; the same call
        ' also runs after a successful search.
        On Error GoTo L0
        BuscarArticulo()
L0:
        f_blnError("")
    End Sub
    ''' <summary>
    ''' After validation, writes the same debit code, account and expense texts into every row, then
    ''' looks up each row's credit side. It stops at the first article with no matching ingress
    ''' account, leaving earlier rows filled, later rows untouched and the debit boxes not cleared.
    ''' </summary>
    Private Sub btnAsignar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAsignar.Click
        Dim i As Integer
        Dim dtDatos As DataTable
        If f_blnDatosCorrectosAsignar() = False Then Exit Sub
        With dgvArticulo
            For i = 0 To .RowCount - 1
                .Rows(i).Cells("debito_codigo").Value = txtCodigoDebito.Text
                .Rows(i).Cells("debito_cuenta").Value = txtCuentaDebito.Text
                ' When no price option is checked, precio_estimado_venta and valor_estimado keep
                ' their previous values.
                If rbtmanual.Checked = True Then
                    .Rows(i).Cells("precio_estimado_venta").Value = "MANUAL"

                ElseIf rbtpromedioventas.Checked = True Then
                    .Rows(i).Cells("precio_estimado_venta").Value = "PROMEDIO DE VENTAS"
                    ' Average-of-sales takes pre_articulo from the first view row for this
                    ' article.
                    dtDatos = f_dtDataTable("SELECT * FROM view_alm_articulo_vnr_contabilidad WHERE cod_articulo= '" & Replace(.Rows(i).Cells("cod_articulo").Value & "", "'", "''") & "' ", g_strConexion)
                    .Rows(i).Cells("valor_estimado").Value = dtDatos.Rows(0).Item("pre_articulo")

                ElseIf rbtpromedioprecios.Checked = True Then
                    .Rows(i).Cells("precio_estimado_venta").Value = "PROMEDIO DE PRECIOS"
                    dtDatos = f_dtDataTable("SELECT * FROM view_alm_articulo_vnr_contabilidad WHERE cod_articulo= '" & Replace(.Rows(i).Cells("cod_articulo").Value & "", "'", "''") & "' ", g_strConexion)
                    ' Average-of-prices takes val_promedio instead, from the same per-article
                    ' query.
                    .Rows(i).Cells("valor_estimado").Value = dtDatos.Rows(0).Item("val_promedio")
                End If
                ' porcentaje receives the value-expense box and porcentaje_gasto the percentage
                ' box; Button1_Click multiplies these two cells to get valor_gasto.
                .Rows(i).Cells("porcentaje").Value = txtvalorgasto.Text
                .Rows(i).Cells("porcentaje_gasto").Value = txtporcentajegasto.Text

                ' Matches ingress accounting rows whose debito_codigo contains 1 and whose
                ' cod_tipo_ingreso is 1; the first match's NIIF debit code and account become this
                ' row's credit columns.
                dtDatos = f_dtDataTable("SELECT * FROM alm_articulo_orden_ingreso_tipo_contabilidad WHERE cod_articulo= '" & Replace(.Rows(i).Cells("cod_articulo").Value & "", "'", "''") & "' and " & "debito_codigo like '%1%' and cod_tipo_ingreso = '1' ", g_strConexion)
                If dtDatos.Rows.Count > 0 Then
                    .Rows(i).Cells("credito_codigo").Value = dtDatos.Rows(0).Item("debito_codigo_niif")
                    .Rows(i).Cells("credito_cuenta").Value = dtDatos.Rows(0).Item("debito_cuenta_niif")
                Else
                    MsgBox("No existe una cuenta contable para el Ingreso del articulo'", MsgBoxStyle.Information, g_strApp)
                    Exit Sub
                End If


            Next
        End With
        ' Reached only when every row got a credit account; clearing the code also fires
        ' TextChanged, which clears the account name again.
        txtCodigoDebito.Text = ""
        txtCuentaDebito.Text = ""

    End Sub
    Private Sub tsmCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
    ''' <summary>
    ''' Requires PermisoInsert, complete debit columns and a Yes answer, then issues one UPDATE per
    ''' row keyed by ide_registro in a single transaction. Numbers pass through f_Val and Str, which
    ''' always uses a period separator and a leading space for positive values, so 1250.5 is written
    ''' as ' 1250.5'.
    ''' </summary>
    Private Sub tsmGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmGuardar.Click
        Dim i As Integer
        Dim poPermisos As clsPermiso

        ' Passing the grid to f_Permiso and then f_ActBarraGeneral refreshes the toolbar state
        ' before any check can exit.
        poPermisos = f_Permiso("Actualizar", mdlVariable.ARTICULO, g_strConexion, dgvArticulo)
        f_ActBarraGeneral(poPermisos, ts, tsmRegistro, dgvArticulo)

        If poPermisos.PermisoInsert = False Then Exit Sub
        If f_blnDatosCorrectos() = False Then Exit Sub

        If MsgBox("Desea guardar los cambios realizados?.", vbYesNo + vbQuestion, My.Application.Info.ProductName) = vbNo Then Exit Sub
        ' The handler is set only after confirmation; a failure in any UPDATE or the Commit jumps
        ' to L0, where a True result from f_blnError rolls the transaction back through
        ' DeshacerTransaccion.
        On Error GoTo L0
        g_Transaccion = cn.BeginTransaction
        With dgvArticulo
            For i = 0 To .RowCount - 1
                ' The grid column vnr is written to the table column vna.
                f_intSQL("UPDATE alm_articulo_vna_contabilidad SET debito_codigo= '" & Replace(.Rows(i).Cells("debito_codigo").Value & "", "'", "''") & "', " & _
                            "debito_cuenta= '" & Replace(.Rows(i).Cells("debito_cuenta").Value & "", "'", "''") & "', " & _
                            "credito_codigo= '" & Replace(.Rows(i).Cells("credito_codigo").Value & "", "'", "''") & "', " & _
                            "credito_cuenta= '" & Replace(.Rows(i).Cells("credito_cuenta").Value & "", "'", "''") & "', " & _
                            "precio_estimado_venta= '" & Replace(.Rows(i).Cells("precio_estimado_venta").Value & "", "'", "''") & "', " & _
                            "valor_estimado= '" & Str(f_Val(.Rows(i).Cells("valor_estimado").Value)) & "', " & _
                            "rango_promedio= '" & Str(f_Val(.Rows(i).Cells("rango_promedio").Value)) & "', " & _
                            "porcentaje= '" & Str(f_Val(.Rows(i).Cells("porcentaje").Value)) & "', " & _
                            "valor= '" & Str(f_Val(.Rows(i).Cells("valor").Value)) & "', " & _
                            "porcentaje_gasto= '" & Str(f_Val(.Rows(i).Cells("porcentaje_gasto").Value)) & "', " & _
                            "valor_gasto= '" & Str(f_Val(.Rows(i).Cells("valor_gasto").Value)) & "', " & _
                            "vna= '" & Str(f_Val(.Rows(i).Cells("vnr").Value)) & "' " & _
                            "WHERE ide_registro= '" & f_Val(.Rows(i).Cells("ide_registro").Value) & "'", cn, g_Transaccion)

            Next
        End With
        g_Transaccion.Commit()
        ActDes(txtCodigoDebito, False, Nothing, "Vacio", "Vacio")
        btnSeleccionarCodigoDebito.Enabled = False
        btnAsignar.Enabled = False
        dgvArticulo.Enabled = False
        ' Assigning 0 stores the text "0" through implicit conversion, leaving both expense boxes
        ' zero so the next assignment demands new expense input.
        txtporcentajegasto.Text = 0
        txtvalorgasto.Text = 0
L0:
        If f_blnError("") = True Then DeshacerTransaccion(g_Transaccion)
    End Sub
    Private Sub tsmBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub frmArticulovnrContabilidad_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Hides the shared toolbar when the form closes; Activated of this form shows it again.
        ts.Visible = False
        MyBase.Dispose()
    End Sub
    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        Me.Close()
    End Sub
    Private Sub tsmCerrar_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmCerrar.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Enter moves focus to the account selector when the lookup found no account name, otherwise
    ''' to Asignar.
    ''' </summary>
    Private Sub txtCodigoDebito_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigoDebito.KeyPress
        If e.KeyChar = Chr(13) Then
            If txtCuentaDebito.Text = "" Then
                btnSeleccionarCodigoDebito.Focus()
            Else
                btnAsignar.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Clearing the name first means a stale account never survives an edit; the lookup runs on
    ''' every change that leaves text in the box.
    ''' </summary>
    Private Sub txtCodigoDebito_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtCodigoDebito.TextChanged
        txtCuentaDebito.Text = ""
        If txtCodigoDebito.Text <> "" Then
            BuscarCodigoDebito()
        End If
    End Sub
    ''' <summary>
    ''' Looks up the typed code as cod_cue_niif for year g_intAñoProcesar plus the branch filter
    ''' from f_strDatosSucursal, and shows nom_cue_niif on success. Because
    ''' f_blnDatosCorrectosAsignar requires that name, only codes accepted here can be assigned.
    ''' </summary>
    Public Sub BuscarCodigoDebito()
        On Error GoTo L0
        Dim dtDatos As DataTable

        dtDatos = f_dtDataTable("SELECT * FROM Contabilidad WHERE cod_cue_niif= '" & Replace(Me.txtCodigoDebito.Text, "'", "''") & "' AND anno_con = " & g_intAñoProcesar & "" & f_strDatosSucursal(False, False), g_strConexion)

        ' When the code matches several rows, a second query keeps only aux_ter 'S' rows, with
        ' different branch arguments.
        If dtDatos.Rows.Count > 1 Then
            dtDatos = f_dtDataTable("SELECT * FROM Contabilidad WHERE cod_cue_niif ='" & Replace(Me.txtCodigoDebito.Text, "'", "''") & "' AND anno_con = " & g_intAñoProcesar & "  AND aux_ter = 'S'" & f_strDatosSucursal(False, True), g_strConexion)
        End If


        ' No match leaves the account name empty, which blocks assignment.
        If dtDatos.Rows.Count = 0 Then
            txtCuentaDebito.Text = ""
            GoTo L0
        Else
            ' The first row is rejected only when both Rec_Mov and Aux_Ter are N; Rec_Mov S with
            ' Aux_Ter N is accepted.
            If dtDatos.Rows.Item(0).Item("Rec_Mov") = "N" And dtDatos.Rows.Item(0).Item("Aux_Ter") = "N" Then
                txtCodigoDebito.Focus()
                GoTo L0
            Else
                txtCuentaDebito.Text = dtDatos.Rows(0).Item("nom_cue_niif")
            End If
        End If
L0:
        f_blnError("")
    End Sub
    ''' <summary>
    ''' Opens the account chooser modally, preset to the yes option with no disabled, debit nature
    ''' D, a purpose string and the current code.
    ''' </summary>
    Private Sub btnSeleccionarCodigoDebito_Click(sender As System.Object, e As System.EventArgs) Handles btnSeleccionarCodigoDebito.Click
        With frmPlanContableSeleccionar
            .rbtsi.Checked = True
            .rbtno.Enabled = False
            .g_strEnviar = "Codigo debito enlace ingreso vnr"
            .g_strNaturalezaCuenta = "D"
            .m_strCodigo = Me.txtCodigoDebito.Text
            .ShowDialog()
        End With
    End Sub
    ''' <summary>
    ''' Requires a debit code, a found account name, and at least one non-zero expense box; a
    ''' percentage of 0 with a value of 15 passes. Each early exit returns the default False.
    ''' </summary>
    Private Function f_blnDatosCorrectosAsignar() As Boolean
        If txtCodigoDebito.Text = "" Then
            MsgBox("Debe ingresar la cuenta contable debito.", vbInformation, My.Application.Info.ProductName)
            txtCodigoDebito.Focus()
            Exit Function
        ElseIf txtCuentaDebito.Text = "" Then
            MsgBox("Debe ingresar la cuenta contable debito.", vbInformation, My.Application.Info.ProductName)
            txtCodigoDebito.Focus()
            Exit Function
        ElseIf f_Val(txtporcentajegasto.Text) = 0 And f_Val(txtvalorgasto.Text) = 0 Then
            MsgBox("Debe ingresar gasto de ventas.", vbInformation, My.Application.Info.ProductName)
            txtvalorgasto.Focus()
            Exit Function

        End If
        f_blnDatosCorrectosAsignar = True
    End Function
    Private Sub cboTipoIngreso_SelectedIndexChanged(sender As System.Object, e As System.EventArgs)
        On Error Resume Next
        txtCodigoDebito.Text = String.Empty
        txtCuentaDebito.Text = String.Empty
        dgvArticulo.DataSource = Nothing
    End Sub
    Private Sub cboSubgrupo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboSubgrupo.KeyUp
        ' Enter with a list item selected moves to the next control as if Tab were pressed.
        If e.KeyCode = Keys.Return And cboSubgrupo.SelectedIndex <> -1 Then
            SendKeys.Send("{tab}")
        End If
    End Sub
    Private Sub cboSubgrupo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSubgrupo.Leave
        ' Leaving the subgroup combo with text sends focus straight to the code search box.
        If cboSubgrupo.Text <> "" Then
            txtCodigo.Focus()
        End If
    End Sub
    Private Sub grp_Enter(sender As System.Object, e As System.EventArgs) Handles grp.Enter

    End Sub
    ''' <summary>
    ''' Reloads the subgroup list with only subgroups joined to the selected group's itemdata code.
    ''' </summary>
    Private Sub cboGrupo_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboGrupo.SelectedIndexChanged
        If cboGrupo.Text <> "" Then
            LlenarObjeto("alm_subgrupo INNER JOIN alm_grupo ON alm_subgrupo.cod_grupo = alm_grupo.cod_Grupo", _
                    "cod_subgrupo + ' -> ' +  nom_subgrupo", "cod_subgrupo", "alm_grupo.cod_grupo ='" & Replace(Me.cboGrupo.Items(Me.cboGrupo.SelectedIndex).itemdata & "", "'", "''") & "'", _
                    "nom_subgrupo", cboSubgrupo, g_strConexion, -1)
        End If
    End Sub
    Private Sub dgvArticulo_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvArticulo.CellContentClick

    End Sub
    ''' <summary>
    ''' Per row, a positive valor becomes valor_gasto directly and vnr is valor_estimado minus it,
    ''' unrounded. Otherwise valor_gasto is porcentaje times porcentaje_gasto rounded to 2 places:
    ''' valor_estimado 1000, porcentaje 200 and porcentaje_gasto 0.1 give valor_gasto 20 and vnr
    ''' 980.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Dim i As Integer
        Dim d_double As Double
        With dgvArticulo
            For i = 0 To dgvArticulo.Rows.Count - 1
                If f_Val(.Rows(i).Cells("valor").Value) > 0 Then
                    .Rows(i).Cells("valor_gasto").Value = .Rows(i).Cells("valor").Value
                    .Rows(i).Cells("vnr").Value = f_Val(.Rows(i).Cells("valor_estimado").Value) - f_Val(.Rows(i).Cells("valor_gasto").Value)
                Else
                    ' The two cells hold the text copied from the expense boxes at assignment. The
                    ' values are converted to numbers before the multiplication.
                    .Rows(i).Cells("valor_gasto").Value = Math.Round(f_Val(.Rows(i).Cells("porcentaje").Value) * f_Val(.Rows(i).Cells("porcentaje_gasto").Value), 2)
                    .Rows(i).Cells("vnr").Value = Math.Round(f_Val(.Rows(i).Cells("valor_estimado").Value) - f_Val(.Rows(i).Cells("valor_gasto").Value), 2)
                End If

                ' The running total treats porcentaje_gasto as a fraction where 1 means 100
                ' percent. With 0.3 on four rows, the total reaches 1.2 at the fourth row, which
                ' is computed before the message, and any rows after it are left unchanged.
                d_double += f_Val(.Rows(i).Cells("porcentaje_gasto").Value)
                If d_double > 1 Then
                    MsgBox("Debe revisar el % de distribucion de gastos de ventas es mayo que el 100%.", vbInformation, My.Application.Info.ProductName)
                    Exit Sub
                End If
            Next

        End With

    End Sub
End Class
