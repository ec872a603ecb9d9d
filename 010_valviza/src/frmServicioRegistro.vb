''' <summary>
''' Registers a new service article in alm_articulo, or edits an existing one, and links it to
''' invoicing egress types and invoice-cancellation ingress types. The constructor fills the group
''' combo and both type grids, and picking a group loads the matching subgroups. Accepting checks
''' the fields and asks for confirmation, and GuardarServicio then writes the article and rebuilds
''' its links inside one transaction on cn. Afterwards any open frmServicioTipoEgresoContabilidad
''' forms are refreshed, and the shared flag g_blnEditando decides whether the save inserts or
''' updates.
''' </summary>
Public Class frmServicioRegistro

    Friend m_lngIdeClausula As Long
    Friend g_intRow As Integer
    Friend g_lngIdeCubs As Long

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        ' Each group item shows "code -> name" and carries the group code as item data, which
        ' cboGrupo_SelectedIndexChanged later reads to load the subgroups.
        SqlS.LlenarObjeto("alm_grupo", "cod_grupo + ' -> ' + nom_grupo", "cod_grupo", "", "nom_grupo", cboGrupo, g_strConexion, -1)

        ' Types are matched by their exact name text, so a type whose stored name differs gets no
        ' grid row and is never linked by GuardarServicio.
        Dim dtTipoEgreso As DataTable = SqlS.f_dtDataTable("SELECT * FROM alm_orden_egreso_tipo WHERE nom_tipo_egreso='FACTURACION SERVICIOS CREDITO' OR   nom_tipo_egreso='FACTURACION SERVICIOS CONTADO' ORDER BY nom_tipo_egreso", g_strConexion)
        For i = 0 To dtTipoEgreso.Rows.Count - 1
            dgvEgreso.Rows.Add()
            ' RowCount - 1 addresses the row just added. Every row starts checked, so by default
            ' the service is linked to every type listed.
            With dgvEgreso.Rows(dgvEgreso.RowCount - 1)
                .Cells("aplica_egreso").Value = True
                .Cells("cod_tipo_egreso").Value = dtTipoEgreso.Rows(i).Item("cod_tipo_egreso")
                .Cells("nom_tipo_egreso").Value = dtTipoEgreso.Rows(i).Item("nom_tipo_egreso")
            End With
        Next

        Dim dtTipoIngreso As DataTable = SqlS.f_dtDataTable("SELECT * FROM alm_orden_ingreso_tipo WHERE nom_tipo_ingreso='ANULACION DE FACTURA DE SERVICIOS A CREDITO' OR   nom_tipo_ingreso='ANULACION DE FACTURA DE SERVICIOS A CONTADO' ORDER BY nom_tipo_ingreso", g_strConexion)
        For i = 0 To dtTipoIngreso.Rows.Count - 1
            dgvAnulacion.Rows.Add()
            With dgvAnulacion.Rows(dgvAnulacion.RowCount - 1)
                .Cells("aplica_anulacion").Value = True
                .Cells("cod_tipo_ingreso").Value = dtTipoIngreso.Rows(i).Item("cod_tipo_ingreso")
                .Cells("nom_tipo_ingreso").Value = dtTipoIngreso.Rows(i).Item("nom_tipo_ingreso")
            End With
        Next
    End Sub
    ''' <summary>
    ''' Returns True only when all four checks pass. The first failing check shows its message,
    ''' moves focus to that control and leaves with the default False, so the check order decides
    ''' which field the user is sent to.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean


        If txtCodigoArticuloServicio.Text = "" Then
            MsgBox("Debe ingresar el código del artículo o servicio.", MsgBoxStyle.Information, g_strApp)

            txtCodigoArticuloServicio.Focus()
            Exit Function
        End If

        If txtArticuloServicio.Text = "" Then
            MsgBox("Debe ingresar el nombre del artículo o servicio.", MsgBoxStyle.Information, g_strApp)

            txtArticuloServicio.Focus()
            Exit Function
        End If

        If cboGrupo.SelectedIndex = -1 Then
            MsgBox("Debe seleccionar el grupo.", MsgBoxStyle.Information, g_strApp)

            cboGrupo.Focus()
            Exit Function
        End If

        If cboSubgrupo.SelectedIndex = -1 Then
            MsgBox("Debe seleccionar el subgrupo.", MsgBoxStyle.Information, g_strApp)

            cboSubgrupo.Focus()
            Exit Function
        End If

        Return True
    End Function
    Private Sub GuardarServicio()
        'alm_articulo
        Dim blnError As Boolean = True
        Dim i As Integer
        ' g_blnEditando is shared state set outside this form. False inserts a new article and
        ' True updates the row whose cod_articulo matches the code box.
        Select Case g_blnEditando
            Case False
                ' Duplicates are checked by code and then by name, only for new articles, with
                ' single quotes doubled so the text stays inside the SQL literal.
                If SqlS.f_blnEncontrado("alm_articulo", "cod_articulo = '" & Replace(txtCodigoArticuloServicio.Text, "'", "''") & "'", "cod_articulo", g_strConexion) And g_blnEditando = False Then
                    MsgBox("El código del artículo o servicio ya se encuentra registrado.", MsgBoxStyle.Information, g_strApp)
                    txtCodigoArticuloServicio.Focus()
                    Exit Sub
                End If

                If SqlS.f_blnEncontrado("alm_articulo", "nom_articulo='" & Replace(txtArticuloServicio.Text, "'", "''") & "'", "nom_articulo", g_strConexion) And g_blnEditando = False Then
                    MsgBox("El artículo o servicio ya se encuentra registrado.", MsgBoxStyle.Information, g_strApp)
                    txtArticuloServicio.Focus()
                    Exit Sub
                End If

                ' The transaction opens only after both duplicate checks pass, so their early
                ' exits leave no transaction open.
                g_Tran = cn.BeginTransaction

                ' Most columns get fixed zeros or empty strings. The price goes into both
                ' pre_articulo and val_articulo, and the subgroup code comes from the item data of
                ' the selected subgroup.
                SqlS.f_intSQL("INSERT INTO alm_articulo (cod_articulo, nom_articulo, cod_presentacion, car_articulo, acc_articulo, cod_unidad_medida, pre_articulo, cod_subgrupo, cod_modelo, cod_referencia, cod_Marca, cod_linea, top_minimo, top_maximo, con_devolutivo, clase_articulo_servicio, maneja_serie, cantidad_digito_serie, val_articulo, iva_articulo) " &
                              "VALUES ('" & Replace(txtCodigoArticuloServicio.Text, "'", "''") & "','" & Replace(txtArticuloServicio.Text, "'", "''") & "','" & 0 & "','" & "" & "','" & "" & "','" & 0 & "','" & Str(txtPrecio.Text) & "','" & pg.ItemData(cboSubgrupo) & "','" & 0 & "','" & 0 & "','" & 0 & "','" & 0 & "','" & 0 & "','" & 0 & "','S','S','" & "" & "','" & 0 & "','" & Str(txtPrecio.Text) & "','" & Str(txtIVA.Text) & "')", cn, g_Tran)
            Case True
                g_Tran = cn.BeginTransaction
                ' Only the name, price, subgroup and IVA change, because the code is the key used
                ' in the WHERE clause.
                SqlS.f_intSQL("UPDATE alm_articulo SET nom_articulo='" & Replace(txtArticuloServicio.Text, "'", "''") & "', " &
                          "pre_articulo='" & Str(txtPrecio.Text) & "', " &
                          "cod_subgrupo='" & pg.ItemData(cboSubgrupo) & "', " &
                          "iva_articulo='" & Str(txtIVA.Text) & "' " &
                          "WHERE cod_articulo= '" & Replace(txtCodigoArticuloServicio.Text, "'", "''") & "'", cn, g_Tran)
        End Select

        'alm_articulo_orden_egreso_tipo_contabilidad
        SqlS.f_intSQL("DELETE FROM alm_articulo_orden_egreso_tipo_contabilidad WHERE cod_articulo ='" & Replace(txtCodigoArticuloServicio.Text, "'", "''") & "'", cn, g_Tran)
        ' Links are rebuilt rather than merged. All rows for this code are deleted, then one row
        ' is inserted for each checked type, so unchecking a type removes its link on the next
        ' save.
        For i = 0 To dgvEgreso.RowCount - 1
            With dgvEgreso.Rows(i)
                If .Cells("aplica_egreso").Value = True Then
                    ' ide_registro is max plus 1, read through the same transaction before each
                    ' insert. With a current maximum of 41, two checked rows get 42 and then 43.
                    ' The four debit and credit columns are left empty.
                    SqlS.f_intSQL("INSERT INTO alm_articulo_orden_egreso_tipo_contabilidad(ide_registro, cod_articulo,cod_tipo_egreso,debito_codigo, debito_cuenta, credito_codigo, credito_cuenta) " &
                        "VALUES ('" & SqlS.f_strMaximoMas1("alm_articulo_orden_egreso_tipo_contabilidad", "ide_registro", cn, g_Tran) & "','" & Replace(txtCodigoArticuloServicio.Text, "'", "''") & "','" & .Cells("cod_tipo_egreso").Value & "','" & "" & "','" & "" & "','" & "" & "','" & "" & "')", cn, g_Tran)

                End If
            End With
        Next

        'alm_articulo_orden_ingreso_tipo_contabilidad
        SqlS.f_intSQL("DELETE FROM alm_articulo_orden_ingreso_tipo_contabilidad WHERE cod_articulo ='" & Replace(txtCodigoArticuloServicio.Text, "'", "''") & "'", cn, g_Tran)
        ' Same delete-then-insert rebuild for the cancellation grid and its ingress-type table.
        For i = 0 To dgvAnulacion.RowCount - 1
            With dgvAnulacion.Rows(i)
                If .Cells("aplica_anulacion").Value = True Then
                    SqlS.f_intSQL("INSERT INTO alm_articulo_orden_ingreso_tipo_contabilidad(ide_registro, cod_articulo,cod_tipo_ingreso, debito_codigo, debito_cuenta, credito_codigo, credito_cuenta) " &
                        "VALUES ('" & SqlS.f_strMaximoMas1("alm_articulo_orden_ingreso_tipo_contabilidad", "ide_registro", cn, g_Tran) & "','" & Replace(txtCodigoArticuloServicio.Text, "'", "''") & "','" & .Cells("cod_tipo_ingreso").Value & "','" & "" & "','" & "" & "','" & "" & "','" & "" & "')", cn, g_Tran)
                End If
            End With
        Next

        ' Commit is reached only when every statement succeeded. On a runtime error control
        ' returns to btnAceptar_Click, whose L0 handler undoes the transaction.
        g_Tran.Commit()

        ' Closing raises FormClosed, which disposes the form.
        Me.Close()

    End Sub
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        If Not f_blnDatosCorrectos() Then
            Exit Sub
        End If

        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp) = MsgBoxResult.No Then
            Exit Sub
        End If

        ' A runtime error in the save or the refresh jumps to L0, and the success path also falls
        ' through to L0. The transaction is undone only when pg.f_blnError returns True.
        On Error GoTo L0
        GuardarServicio()
        ' ToList copies the open forms into a list before BuscarArticulo is called on each of
        ' them.
        For Each frmServicio In Application.OpenForms.OfType(Of frmServicioTipoEgresoContabilidad)().ToList() : frmServicio.BuscarArticulo() : Next
L0:
        Dim strError As String = ""
        If pg.f_blnError(strError) Then
            SqlS.DeshacerTransaccion(g_Tran)
            Exit Sub
        End If

    End Sub


    Private Sub frmServicioRegistro_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frmServicioRegistro_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' A missing image key is skipped, so the buttons simply show no icon.
        On Error Resume Next
        btnAceptar.Image = frmImg.img.Images("ok")
        btnCancelar.Image = frmImg.img.Images("prohibido")

        On Error GoTo 0

        tbc.SelectedIndex = 0

        Dim strError As String = ""
        pg.f_blnError(strError)
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub txtArticuloServicio_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtArticuloServicio.KeyPress
        ' Replacing Enter with Chr(0) means that keystroke adds nothing to the name box.
        If e.KeyChar = Chr(13) Then e.KeyChar = Chr(0)
    End Sub

    Private Sub cboGrupo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboGrupo.SelectedIndexChanged
        If cboGrupo.Text <> "" Then
            ' The subgroup list is reloaded on every group change, filtered by the group code
            ' stored as the selected item's data.
            SqlS.LlenarObjeto("alm_subgrupo INNER JOIN alm_grupo ON alm_subgrupo.cod_grupo = alm_grupo.cod_Grupo", "cod_subgrupo + ' -> ' +  nom_subgrupo", "cod_subgrupo", "alm_grupo.cod_grupo ='" & cboGrupo.Items(cboGrupo.SelectedIndex).itemdata & "'", "nom_subgrupo", cboSubgrupo, g_strConexion, -1)
        End If
    End Sub

    Private Sub chkSeleccionarTodoFacturacion_CheckedChanged(sender As Object, e As EventArgs) Handles chkSeleccionarTodoFacturacion.CheckedChanged
        Dim i As Integer

        ' Any error while setting a cell is ignored, and the loop continues with the next row.
        On Error Resume Next

        For i = 0 To dgvEgreso.RowCount - 1
            dgvEgreso.Rows(i).Cells("aplica_egreso").Value = chkSeleccionarTodoFacturacion.Checked
        Next

        On Error GoTo 0

    End Sub

    Private Sub txtPrecio_LostFocus(sender As Object, e As EventArgs) Handles txtPrecio.LostFocus
        ' Non-numeric text, including an empty box, becomes 0 when the box loses focus, so the
        ' save always formats a numeric price.
        If Not IsNumeric(txtPrecio.Text) Then txtPrecio.Text = 0
    End Sub

    Private Sub chkSeleccionarTodoAnulacionFacturacion_CheckedChanged(sender As Object, e As EventArgs) Handles chkSeleccionarTodoAnulacionFacturacion.CheckedChanged
        Dim i As Integer

        ' Same select-all toggle as the invoicing grid, applied to the cancellation rows.
        On Error Resume Next

        For i = 0 To dgvAnulacion.RowCount - 1
            dgvAnulacion.Rows(i).Cells("aplica_anulacion").Value = chkSeleccionarTodoAnulacionFacturacion.Checked
        Next

        On Error GoTo 0

    End Sub
End Class
