' Lets the user find the articles of one issue type and give them accounting accounts in bulk.
' BuscarArticulo builds a filtered query over a database view and binds the result to dgvArticulo.
' It enables the account entry fields only when rows came back. btnAsignar_Click then copies the
' entered debit, credit, IVA, ICA, cost and discount codes, and their NIIF versions, into every
' grid row, and f_blnDatosCorrectos checks that each row carries the codes it needs. The form adds
' its Guardar and Cerrar buttons to the toolbar ts on activation, removes them by name on
' deactivation, and checks select permission when shown and on later activations.
Imports FirebirdSql.Data.FirebirdClient
Imports SySObjects
Partial Public Class frmArticuloTipoEgresoContabilidad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns False (the default value of the function) on every early Exit Function, and True
    ''' only after all rows pass every check. Each field is checked in its own full pass over the
    ''' rows, so the message shown is for the first field kind missing anywhere: debit code, debit
    ''' account, credit code, credit account, then cost and discount.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean

        Dim lngIndice As Integer
        Dim l_Datagrid1 As System.Windows.Forms.DataGridView
        l_Datagrid1 = Me.dgvArticulo

        ' An empty grid is reported to the user and counts as invalid data.
        If l_Datagrid1.RowCount = 0 Then
            MsgBox("No exiten datos para guardar.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            Exit Function
        End If

        For lngIndice = 0 To l_Datagrid1.RowCount - 1
            ' The cell value is compared late-bound, so a cell holding an empty string also equals
            ' Nothing and counts as missing, not just a null value.
            If l_Datagrid1.Rows(lngIndice).Cells("debito_codigo").Value = Nothing Then
                MsgBox("Debe asignar el código debito a cada artículo seleccionado.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                Me.txtCodigoDebito.Focus()
                Exit Function
            End If
        Next

        For lngIndice = 0 To l_Datagrid1.RowCount - 1
            If l_Datagrid1.Rows(lngIndice).Cells("debito_cuenta").Value = Nothing Then
                MsgBox("Debe asignar el código debito a cada artículo seleccionado.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                Me.txtCodigoDebito.Focus()
                Exit Function
            End If
        Next
        For lngIndice = 0 To l_Datagrid1.RowCount - 1
            If l_Datagrid1.Rows(lngIndice).Cells("credito_codigo").Value = Nothing Then
                MsgBox("Debe asignar el código crédito a cada artículo seleccionado.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                Me.txtCodigoDebito.Focus()
                Exit Function
            End If
        Next
        For lngIndice = 0 To l_Datagrid1.RowCount - 1
            If l_Datagrid1.Rows(lngIndice).Cells("credito_cuenta").Value = Nothing Then
                MsgBox("Debe asignar el código credito a cada artículo seleccionado.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                Me.txtCodigoDebito.Focus()
                Exit Function
            End If
        Next
       
        For lngIndice = 0 To l_Datagrid1.RowCount - 1

            ' Cost fields are required only when the selected issue type's itemdata is "10" or
            ' "9". For example, with type "9" and an empty codigo_cuenta_costo the message
            ' appears; with any other type this check passes. The lookup needs cboTipoEgreso to
            ' have a selected item.
            If (l_Datagrid1.Rows(lngIndice).Cells("codigo_cuenta_costo").Value = Nothing And Me.cboTipoEgreso.Items(Me.cboTipoEgreso.SelectedIndex).itemdata = "10") Or (l_Datagrid1.Rows(lngIndice).Cells("codigo_cuenta_costo").Value = Nothing And Me.cboTipoEgreso.Items(Me.cboTipoEgreso.SelectedIndex).itemdata = "9") Then
                MsgBox("Debe asignar el código costo a cada artículo seleccionado.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                Me.txtcodigocosto.Focus()
                Exit Function
            End If
        Next

        For lngIndice = 0 To l_Datagrid1.RowCount - 1
            If (l_Datagrid1.Rows(lngIndice).Cells("nombre_cuenta_costo").Value = Nothing And Me.cboTipoEgreso.Items(Me.cboTipoEgreso.SelectedIndex).itemdata = "10") Or (l_Datagrid1.Rows(lngIndice).Cells("nombre_cuenta_costo").Value = Nothing And Me.cboTipoEgreso.Items(Me.cboTipoEgreso.SelectedIndex).itemdata = "9") Then
                MsgBox("Debe asignar la cuenta costo a cada artículo seleccionado.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                Me.txtcodigocosto.Focus()
                Exit Function
            End If
        Next

        ' Discount fields follow the same rule as the cost fields: they are required only for
        ' issue types "10" and "9".
        For lngIndice = 0 To l_Datagrid1.RowCount - 1
            If (l_Datagrid1.Rows(lngIndice).Cells("codigo_descuento").Value = Nothing And Me.cboTipoEgreso.Items(Me.cboTipoEgreso.SelectedIndex).itemdata = "10") Or (l_Datagrid1.Rows(lngIndice).Cells("codigo_descuento").Value = Nothing And Me.cboTipoEgreso.Items(Me.cboTipoEgreso.SelectedIndex).itemdata = "9") Then
                MsgBox("Debe asignar el código descuento a cada artículo seleccionado.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                Me.txtcodigodescuentos.Focus()
                Exit Function
            End If
        Next


        For lngIndice = 0 To l_Datagrid1.RowCount - 1
            If (l_Datagrid1.Rows(lngIndice).Cells("nombre_cuenta_descuento").Value = Nothing And Me.cboTipoEgreso.Items(Me.cboTipoEgreso.SelectedIndex).itemdata = "10") Or (l_Datagrid1.Rows(lngIndice).Cells("nombre_cuenta_descuento").Value = Nothing And Me.cboTipoEgreso.Items(Me.cboTipoEgreso.SelectedIndex).itemdata = "9") Then
                MsgBox("Debe asignar la cuenta descuento a cada artículo seleccionado.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                Me.txtcodigodescuentos.Focus()
                Exit Function
            End If
        Next

        l_Datagrid1 = Nothing

        ' Reaching this line means every row passed every check.
        f_blnDatosCorrectos = True

    End Function


    ''' <summary>
    ''' Removes the toolbar buttons when the form loses activation; this pairs with the additions
    ''' made in frmArticuloTipoEgresoContabilidad_Activated.
    ''' </summary>
    Private Sub frmArticuloTipoEgresoContabilidad_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate

        VisibleMenu(False)

    End Sub

    ''' <summary>
    ''' Re-adds the toolbar buttons on each activation. m_blnMostrado stays False until the Shown
    ''' handler runs, so the first activation skips the permission check that Shown makes itself.
    ''' Later activations close the form if select permission on ARTICULO is no longer granted.
    ''' </summary>
    Public Sub frmArticuloTipoEgresoContabilidad_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        ts.Visible = True
        VisibleMenu(True)

        If m_blnMostrado = True Then


            If SqlS.f_Permiso("Seleccionar", mdlVariable.ARTICULO, g_strConexion).PermisoSelect = False Then
                Me.Close()
                Exit Sub
            End If
        End If

    End Sub

    ''' <summary>
    ''' Each search text box is switched according to whether its radio button is checked, so only
    ''' the chosen criterion can be typed.
    ''' </summary>
    Private Sub ActivarObjetos()

        Call pg.ActDes(Me.txtCodigo, Me.rbtCodigo.Checked, Nothing, "Vacio", "Vacio")
        Call pg.ActDes(Me.txtArticulo, Me.rbtArticulo.Checked, Nothing, "Vacio", "Vacio")

    End Sub

    ''' <summary>
    ''' Queries the view for the selected issue type, binds the rows to dgvArticulo, and turns the
    ''' account inputs and btnAsignar on or off depending on whether any rows were found.
    ''' </summary>
    Public Sub BuscarArticulo()

        ' A blank issue type stops the search before any SQL is built, because every filter below
        ' uses the type's itemdata.
        If Me.cboTipoEgreso.Text = "" Then
            MsgBox("Debe seleccionar el tipo de egreso.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            Me.cboTipoEgreso.Focus()
            Exit Sub
        End If

        ' Base query; the WHERE clause appended below depends on whether a subgroup is chosen and
        ' which radio button is checked.
        m_strSQL = "SELECT * FROM " & _
                        "view_alm_articulo_orden_egreso_tipo_contabilidad "

        If Me.cboSubgrupo.Text = "" Then

            ' If neither radio button is checked, no WHERE clause is appended and the query
            ' returns every row of the view, whatever the issue type.
            If Me.rbtCodigo.Checked = True Then

                ' Prefix match on the code, with single quotes doubled so they stay inside the SQL
                ' literal. For example, the text O'B becomes LIKE 'O''B%'. Rows whose
                ' con_devolutivo is 'XXX' are excluded.
                m_strSQL = m_strSQL & "WHERE " & _
                        " cod_articulo LIKE '" & Replace(Me.txtCodigo.Text, "'", "''") & "%' " & _
                        " AND cod_tipo_egreso='" & Me.cboTipoEgreso.Items(Me.cboTipoEgreso.SelectedIndex).itemdata & "' and " & _
                        "con_devolutivo<>'XXX'"

            ElseIf Me.rbtArticulo.Checked = True Then
                m_strSQL = m_strSQL & "WHERE " & _
                        "nom_articulo LIKE '" & Replace(Me.txtArticulo.Text, "'", "''") & "%' AND cod_tipo_egreso='" & Me.cboTipoEgreso.Items(Me.cboTipoEgreso.SelectedIndex).itemdata & "' and " & _
                        "con_devolutivo<>'XXX'"

            End If

        Else

            ' Same filters as above, plus cod_subgrupo taken from the selected subgroup's
            ' itemdata.
            If Me.rbtCodigo.Checked = True Then

                m_strSQL = m_strSQL & "WHERE " & _
                        " cod_articulo LIKE '" & Replace(Me.txtCodigo.Text, "'", "''") & "%' " & _
                        " AND cod_tipo_egreso='" & Me.cboTipoEgreso.Items(Me.cboTipoEgreso.SelectedIndex).itemdata & "' and " & _
                        "cod_subgrupo='" & Me.cboSubgrupo.Items(Me.cboSubgrupo.SelectedIndex).itemdata & "' and " & _
                        "con_devolutivo<>'XXX'"

            ElseIf Me.rbtArticulo.Checked = True Then
                m_strSQL = m_strSQL & "WHERE " & _
                        "nom_articulo LIKE '" & Replace(Me.txtArticulo.Text, "'", "''") & "%' AND cod_tipo_egreso='" & Me.cboTipoEgreso.Items(Me.cboTipoEgreso.SelectedIndex).itemdata & "' and " & _
                        "cod_subgrupo='" & Me.cboSubgrupo.Items(Me.cboSubgrupo.SelectedIndex).itemdata & "' and " & _
                        "con_devolutivo<>'XXX'"

            End If

        End If

        ' The grid is unbound and emptied before rebinding; RowCount may only be set while the
        ' grid has no DataSource.
        Me.dgvArticulo.DataSource = Nothing
        Me.dgvArticulo.Enabled = True
        Me.dgvArticulo.RowCount = 0
        ' DataMember must match the table name passed to f_dsDataSet, or the grid shows no rows.
        Me.dgvArticulo.DataSource = SqlS.f_dsDataSet(m_strSQL, "view_alm_articulo_orden_egreso_tipo_contabilidad", cn, Nothing)
        Me.dgvArticulo.DataMember = "view_alm_articulo_orden_egreso_tipo_contabilidad"

        ' Account inputs are enabled only when the search returned rows, so codes can't be entered
        ' for an empty list.
        If Me.dgvArticulo.RowCount > 0 Then

            Call pg.ActDes(Me.txtCodigoDebito, True, Nothing, "Vacio", "Vacio")
            Call pg.ActDes(Me.txtCodigoCredito, True, Nothing, "Vacio", "Vacio")
            Call pg.ActDes(Me.txtCodigoIVA, True, Nothing, "Vacio", "Vacio")
            Call pg.ActDes(Me.txtCodigoICA, True, Nothing, "Vacio", "Vacio")
            Call pg.ActDes(Me.txtcodigocosto, True, Nothing, "Vacio", "Vacio")
            Call pg.ActDes(Me.txtcodigodescuentos, True, Nothing, "Vacio", "Vacio")

            Me.btnSeleccionarCodigoDebito.Enabled = True
            Me.btnSeleccionarCodigoCredito.Enabled = True
            Me.btnSeleccionarCodigoIVA.Enabled = True
            Me.btnSeleccionarCodigoICA.Enabled = True
            Me.btnSeleccionarCodigocosto.Enabled = True
            Me.btnSeleccionarCodigodescuentos.Enabled = True

            ' NIIF inputs are touched only when g_strNormaniif is "S"; ICA has no NIIF input here.
            If g_strNormaniif = "S" Then
                Call pg.ActDes(Me.txtCodigoDebitoniif, True, Nothing, "Vacio", "Vacio")
                Call pg.ActDes(Me.txtCodigoCreditoniif, True, Nothing, "Vacio", "Vacio")
                Call pg.ActDes(Me.txtCodigoIVAniif, True, Nothing, "Vacio", "Vacio")
                Call pg.ActDes(Me.txtcodigocostoniif, True, Nothing, "Vacio", "Vacio")
                Call pg.ActDes(Me.txtcodigodescuentosniif, True, Nothing, "Vacio", "Vacio")


                Me.btnSeleccionarCodigoDebitoniif.Enabled = True
                Me.btnSeleccionarCodigoCreditoniif.Enabled = True
                Me.btnSeleccionarCodigoIVAniif.Enabled = True
                Me.btnSeleccionarCodigocostoniif.Enabled = True
                Me.btnSeleccionarCodigodescuentosniif.Enabled = True

            End If

            Me.btnAsignar.Enabled = True

            ' Runs after the inputs are enabled, and only when rows were found.
            asignarcodigocontable()
        Else
            ' With no results, every account input and btnAsignar is disabled again, including the
            ' NIIF ones when that mode is on.
            Call pg.ActDes(Me.txtCodigoDebito, False, Nothing, "Vacio", "Vacio")
            Call pg.ActDes(Me.txtCodigoCredito, False, Nothing, "Vacio", "Vacio")
            Call pg.ActDes(Me.txtCodigoIVA, False, Nothing, "Vacio", "Vacio")
            Call pg.ActDes(Me.txtCodigoICA, False, Nothing, "Vacio", "Vacio")
            Call pg.ActDes(Me.txtcodigocosto, False, Nothing, "Vacio", "Vacio")
            Call pg.ActDes(Me.txtcodigodescuentos, False, Nothing, "Vacio", "Vacio")

            Me.btnSeleccionarCodigoDebito.Enabled = False
            Me.btnSeleccionarCodigoCredito.Enabled = False
            Me.btnSeleccionarCodigoIVA.Enabled = False
            Me.btnSeleccionarCodigoICA.Enabled = False
            Me.btnSeleccionarCodigocosto.Enabled = False
            Me.btnSeleccionarCodigodescuentos.Enabled = False


            If g_strNormaniif = "S" Then

                Call pg.ActDes(Me.txtCodigoDebitoniif, False, Nothing, "Vacio", "Vacio")
                Call pg.ActDes(Me.txtCodigoCreditoniif, False, Nothing, "Vacio", "Vacio")
                Call pg.ActDes(Me.txtCodigoIVAniif, False, Nothing, "Vacio", "Vacio")
                Call pg.ActDes(Me.txtcodigocostoniif, False, Nothing, "Vacio", "Vacio")
                Call pg.ActDes(Me.txtcodigodescuentosniif, False, Nothing, "Vacio", "Vacio")

                Me.btnSeleccionarCodigoDebitoniif.Enabled = False
                Me.btnSeleccionarCodigoCreditoniif.Enabled = False
                Me.btnSeleccionarCodigoIVAniif.Enabled = False
                Me.btnSeleccionarCodigocostoniif.Enabled = False
                Me.btnSeleccionarCodigodescuentosniif.Enabled = False

            End If

            Me.btnAsignar.Enabled = False
        End If

        Call pg.f_blnError("")

    End Sub
    Private Sub rbtCodigo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtCodigo.CheckedChanged

        Call ActivarObjetos()

    End Sub

    Private Sub rbtArticulo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtArticulo.CheckedChanged

        Call ActivarObjetos()

    End Sub

    Private Sub frmArticuloTipoEgresoContabilidad_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' A missing image only leaves a button without an icon instead of stopping the load; On
        ' Error GoTo 0 restores normal error handling afterwards.
        On Error Resume Next
        Me.btnBuscar.Image = frmImg.img.Images("Buscar")
        Me.btnAsignar.Image = frmImg.img.Images("flecha_abajo")
        On Error GoTo 0
        With Me.dgvArticulo
            ' Keeps only the designer-defined columns; the cell names used elsewhere, such as
            ' debito_codigo, must exist among them.
            .AutoGenerateColumns = False

        End With

    End Sub

    ''' <summary>
    ''' With True it appends Guardar, a separator and Cerrar to ts. With False it disposes toolbar
    ''' items by name. Either way it sets the Salir menu image.
    ''' </summary>
    Private Sub VisibleMenu(Optional ByVal Visible As Boolean = True)
        Dim l_tabTab As ToolStrip

        ' Errors are skipped, so a name not present in the toolbar (Items returns Nothing and
        ' Dispose then fails) does not stop the removal of the rest.
        On Error Resume Next

        l_tabTab = ts

        If Visible = True Then

            ' The tsb variable is reused for both buttons. Each new button gets its own Click
            ' handler, and the Name is what the removal branch looks up.
            tsb = New ToolStripButton()
            tsb.Name = "tsbGuardar"
            tsb.Text = "Guardar"
            tsb.Image = frmImg.img.Images("guardar")

            AddHandler tsb.Click, AddressOf Me.tsmGuardar_Click
            l_tabTab.Items.Add(tsb)

            Me.tsmGuardar.Image = frmImg.img.Images("guardar")

            tsbSep = New ToolStripSeparator()
            tsbSep.Name = "tsbSep2"
            l_tabTab.Items.Add(tsbSep)

            tsb = New ToolStripButton()
            tsb.Name = "tsbCerrar"
            tsb.Text = "Cerrar"
            tsb.Image = frmImg.img.Images("cerrar")

            AddHandler tsb.Click, AddressOf Me.tsmCerrar_Click
            l_tabTab.Items.Add(tsb)

            Me.tsmCerrar.Image = frmImg.img.Images("cerrar")

        Else

            ' Disposing a ToolStripItem also removes it from the toolbar's Items collection.
            l_tabTab.Items("tsbNuevo").Dispose()
            l_tabTab.Items("tsbSep1").Dispose()
            l_tabTab.Items("tsbGuardar").Dispose()
            l_tabTab.Items("tsbSep2").Dispose()
            l_tabTab.Items("tsbModificar").Dispose()
            l_tabTab.Items("tsbSep3").Dispose()
            l_tabTab.Items("tsbBuscar").Dispose()
            l_tabTab.Items("tsbSep4").Dispose()
            l_tabTab.Items("tsbImprimir").Dispose()
            l_tabTab.Items("tsbSep5").Dispose()

            l_tabTab.Items("tsbInsertarFila").Dispose()
            l_tabTab.Items("tsbEliminarFila").Dispose()
            l_tabTab.Items("tsbInsertarFila").Dispose()

            l_tabTab.Items("tsbSep6").Dispose()
            l_tabTab.Items("tsbCerrar").Dispose()

        End If

        ' Runs for both showing and hiding.
        Me.tsmSalir.Image = frmImg.img.Images("salir")

        l_tabTab = Nothing

    End Sub

    ''' <summary>
    ''' Makes the first permission check, maximises the form, and sets m_blnMostrado so that later
    ''' activations repeat the check.
    ''' </summary>
    Private Sub frmArticuloTipoEgresoContabilidad_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        If SqlS.f_Permiso("Seleccionar", mdlVariable.ARTICULO, g_strConexion).PermisoSelect = False Then
            Me.Close()
        End If

        Me.WindowState = FormWindowState.Maximized

        m_blnMostrado = True

    End Sub

    Private Sub frmArticuloTipoEgresoContabilidad_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

    End Sub

    ''' <summary>
    ''' Records the index of the row the user entered, kept in m_intRow for other code of the form.
    ''' </summary>
    Private Sub dgvArticulo_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvArticulo.RowEnter
        m_intRow = e.RowIndex
    End Sub

    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click

        ' The ControlError label is also reached on normal completion, so pg.f_blnError("") runs
        ' both after an error and after a successful search.
        On Error GoTo ControlError

        Call BuscarArticulo()
        ' BuscarArticulo already calls asignarcodigocontable when rows are found; this call runs
        ' again after every search, including one that found no rows.
        Call asignarcodigocontable()

ControlError:

        Call pg.f_blnError("")

    End Sub

    ''' <summary>
    ''' Writes the entered account codes and names into every row of the grid, then clears the
    ''' inputs for the next assignment.
    ''' </summary>
    Private Sub btnAsignar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAsignar.Click

        Dim lngIndice As Integer
        Dim l_Datagrid2 As System.Windows.Forms.DataGridView
        ' Nothing is written unless f_blnDatosCorrectosAsignar accepts the inputs.
        If f_blnDatosCorrectosAsignar() = False Then
            Exit Sub
        End If
        l_Datagrid2 = Me.dgvArticulo

        ' Every row gets the same values and any codes it already had are overwritten. The NIIF
        ' cells are filled from their text boxes even when NIIF mode is off.
        For lngIndice = 0 To l_Datagrid2.RowCount - 1
            l_Datagrid2.Rows(lngIndice).Cells("debito_codigo").Value = Me.txtCodigoDebito.Text
            l_Datagrid2.Rows(lngIndice).Cells("debito_cuenta").Value = Me.txtCuentaDebito.Text
            l_Datagrid2.Rows(lngIndice).Cells("debito_codigo_niif").Value = Me.txtCodigoDebitoniif.Text
            l_Datagrid2.Rows(lngIndice).Cells("debito_cuenta_niif").Value = Me.txtCuentaDebitoniif.Text
            l_Datagrid2.Rows(lngIndice).Cells("credito_codigo").Value = Me.txtCodigoCredito.Text
            l_Datagrid2.Rows(lngIndice).Cells("credito_cuenta").Value = Me.txtCuentaCredito.Text
            l_Datagrid2.Rows(lngIndice).Cells("credito_codigo_niif").Value = Me.txtCodigoCreditoniif.Text
            l_Datagrid2.Rows(lngIndice).Cells("credito_cuenta_niif").Value = Me.txtCuentaCreditoniif.Text
            l_Datagrid2.Rows(lngIndice).Cells("codigo_cuenta_iva").Value = Me.txtCodigoIVA.Text
            l_Datagrid2.Rows(lngIndice).Cells("nombre_cuenta_iva").Value = Me.txtCuentaIVA.Text
            l_Datagrid2.Rows(lngIndice).Cells("codigo_cuenta_ica").Value = Me.txtCodigoICA.Text
            l_Datagrid2.Rows(lngIndice).Cells("nombre_cuenta_ica").Value = Me.txtCuentaICA.Text
            l_Datagrid2.Rows(lngIndice).Cells("codigo_cuenta_iva_niif").Value = Me.txtCodigoIVAniif.Text
            l_Datagrid2.Rows(lngIndice).Cells("nombre_cuenta_iva_niif").Value = Me.txtCuentaIVAniif.Text
            l_Datagrid2.Rows(lngIndice).Cells("codigo_cuenta_costo").Value = Me.txtcodigocosto.Text
            l_Datagrid2.Rows(lngIndice).Cells("nombre_cuenta_costo").Value = Me.txtcuentacosto.Text
            l_Datagrid2.Rows(lngIndice).Cells("codigo_cuenta_costo_niif").Value = Me.txtcodigocostoniif.Text
            l_Datagrid2.Rows(lngIndice).Cells("nombre_cuenta_costo_niif").Value = Me.txtcuentacostoniif.Text
            l_Datagrid2.Rows(lngIndice).Cells("codigo_descuento").Value = Me.txtcodigodescuentos.Text
            l_Datagrid2.Rows(lngIndice).Cells("nombre_cuenta_descuento").Value = Me.txtcuentadescuentos.Text
            l_Datagrid2.Rows(lngIndice).Cells("codigo_cuenta_descuento_niif").Value = Me.txtcodigodescuentosniif.Text
            l_Datagrid2.Rows(lngIndice).Cells("nombre_cuenta_descuento_niif").Value = Me.txtcuentadescuentosniif.Text

        Next

        l_Datagrid2 = Nothing

        ' Clearing the inputs means the next Asignar must start from freshly entered codes rather
        ' than the previous ones.
        Me.txtCodigoDebito.Text = ""
        Me.txtCodigoCredito.Text = ""
        Me.txtCuentaDebito.Text = ""
        Me.txtCuentaCredito.Text = ""
        Me.txtCodigoIVA.Text = ""
        Me.txtCuentaIVA.Text = ""
        Me.txtCodigoICA.Text = ""
        Me.txtCuentaICA.Text = ""

        Me.txtcodigocosto.Text = ""
        Me.txtcuentacosto.Text = ""
        Me.txtcodigodescuentos.Text = ""
        Me.txtcuentadescuentos.Text = ""


        Me.txtCodigoDebitoniif.Text = ""
        Me.txtCodigoCreditoniif.Text = ""
        Me.txtCuentaDebitoniif.Text = ""
        Me.txtCuentaCreditoniif.Text = ""
        Me.txtCodigoIVAniif.Text = ""
        Me.txtCuentaIVAniif.Text = ""

        Me.txtcodigocostoniif.Text = ""
        Me.txtcuentacostoniif.Text = ""
        Me.txtcodigodescuentosniif.Text = ""
        Me.txtcuentadescuentosniif.Text = ""

    End Sub


    ''' <summary>
    ''' Click handler for the toolbar Cerrar button; it is attached with AddHandler in VisibleMenu,
    ''' not through a Handles clause.
    ''' </summary>
    Private Sub tsmCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

End Class
