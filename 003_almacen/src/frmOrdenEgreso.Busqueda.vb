' Looks up an existing warehouse exit order by its number and reloads the form from it: the
' header, the item lines and, when the exit type affects accounting, the accounting grid and the
' id of the linked accounting header. The form's lifecycle handlers check the "Seleccionar"
' permission through f_ActivarBarra, close the form when it is denied, and show or hide the
' toolbar and menu. Text-change handlers chain lookups together. Choosing an exit type sets
' m_strInternoExterno and m_strTipoEgresoAfectaContabilidad, and these two flags then decide
' whether the party code is searched as a cost center or as a third party, and which view supplies
' an article's data and accounts. Module-level fields carry the party codes found, the movement
' number and the accounting header id from one handler to the next.
Partial Public Class frmOrdenEgreso
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Clears the header controls and both grids before prompting, so nothing from the previous
    ''' order remains even if the search is cancelled or finds nothing.
    ''' </summary>
    Private Sub tsmBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmBuscar.Click
        Dim strNum As String

        LimpiarObjetos()
        dgvDetalle.RowCount = 0
        dgvContabilidad.RowCount = 0
        ' Checks permission before asking for a number. If it is denied, the form closes and the
        ' search is abandoned.
        If f_ActivarBarra(SqlS.f_Permiso("Seleccionar", mdlVariable.ORDEN_EGRESO, g_strConexion)).PermisoSelect = False Then
            Me.Close()
            Exit Sub
        End If
        ' InputBox returns an empty string when the user cancels, so a cancel skips every lookup
        ' below and goes straight to ActDesObjeto(False).
        strNum = InputBox("Número de orden egreso", "Orden de egreso")
        m_blnEditando = True
        On Error GoTo Error1
        Dim dtTabla As DataTable
        If strNum <> "" Then
            ' The header lookup fills txtNumeroEgreso, and both Detalle and the accounting query
            ' below read that box, so the header must be loaded first.
            If f_blnEncabezadoEncontrado(strNum) Then
                Detalle()
                tsmImprimir.Visible = True
                tsmMovimientoContable.Visible = False
                tsmImprimirOrdenEgreso.Enabled = True
                tsmImprimirComprobanteContabilidad.Enabled = False
                ' The flag holds the afecta_contabilidad value that Interno_Externo last read for
                ' the selected exit type. "S" loads the accounting side; any other value hides it.
                If m_strTipoEgresoAfectaContabilidad = "S" Then
                    LlenarGrillaContabilidad()
                    ' Finds the accounting movement header whose num_doc equals the exit number.
                    ' Single quotes are doubled, so O'1 becomes O''1 inside the literal.
                    dtTabla = SqlS.f_dtDataTable("SELECT * FROM con_encabezado_movimiento WHERE num_doc='" & Replace(txtNumeroEgreso.Text, "'", "''") & "' ", g_strConexion)
                    If dtTabla.Rows.Count <> 0 Then
                        ' Only the first matching row's id_enc is kept. A value of 0 means no
                        ' accounting movement was found for this order.
                        lngIdeEncabezadoContabilidad = CLng(dtTabla.Rows(0).Item("id_enc"))
                    Else
                        lngIdeEncabezadoContabilidad = 0
                    End If
                    tsmImprimir.Visible = True
                    tsmMovimientoContable.Visible = True
                    tsmImprimirComprobanteContabilidad.Enabled = True
                Else
                    dgvContabilidad.RowCount = 0
                    tsmImprimir.Visible = True
                    tsmMovimientoContable.Visible = False
                    tsmImprimirComprobanteContabilidad.Enabled = False
                End If
            End If
        End If
        ' Runs after every outcome: a found order, an unmatched number or a cancelled prompt.
        ActDesObjeto(False)
        ' Permission is checked again after the search, and the form closes if it is now denied.
        If f_ActivarBarra(SqlS.f_Permiso("Seleccionar", mdlVariable.ORDEN_EGRESO, g_strConexion)).PermisoSelect = False Then
            Me.Close()
        End If
Error1:
        Dim str_Mensaje As String = ""
        f_blnError(str_Mensaje)
    End Sub

    ''' <summary>
    ''' Reads the header view by num_egreso. It returns True and fills the header controls from the
    ''' first row when a row exists; otherwise it returns False and shows a message. Quotes in the
    ''' number are doubled before it goes into the SQL.
    ''' </summary>
    Private Function f_blnEncabezadoEncontrado(ByVal numero As String) As Boolean
        Dim tabla As New DataTable
        tabla = SqlS.f_dtDataTable("SELECT * FROM view_alm_orden_egreso_encabezado " & _
                             "WHERE num_egreso = '" & Replace(numero, "'", "''") & "'", g_strConexion)
        If tabla.Rows.Count <> 0 Then
            ' Clears the controls and the detail grid again right before filling them, so no field
            ' keeps a value from another order.
            LimpiarObjetos()
            dgvDetalle.RowCount = 0
            m_strNumeroMovimiento = tabla.Rows(0).Item("num_movimiento")
            txtNumeroEgreso.Text = tabla.Rows(0).Item("num_egreso")
            ' Formats Fec_Egreso with a two-digit day and month and a four-digit year, the same
            ' pattern that Load uses for today's date.
            mskFechaEgreso.Text = Format(CDate(tabla.Rows(0).Item("Fec_Egreso")), "dd/MM/yyyy")
            ' Selects the combo entry whose text matches nom_tipo_egreso.
            f_intEncontrarCombo(cboTipoEgreso, CStr(tabla.Rows(0).Item("nom_tipo_egreso")))
            ' For internal ("I") orders, the cost center code itself is shown as the
            ' identification. Otherwise nit_ter is shown, and the code is also stored in
            ' m_strCodigoTerceroContabilidad. In both cases m_strCodigoTercero receives
            ' cod_ter_centro_costo.
            If tabla.Rows(0).Item("interno_externo") = "I" Then
                m_strCodigoTercero = tabla.Rows(0).Item("cod_ter_centro_costo")
                txtIdentificacionTercero.Text = tabla.Rows(0).Item("cod_ter_centro_costo")
            Else
                m_strCodigoTercero = tabla.Rows(0).Item("cod_ter_centro_costo")
                txtIdentificacionTercero.Text = tabla.Rows(0).Item("nit_ter")
                m_strCodigoTerceroContabilidad = tabla.Rows(0).Item("cod_ter_centro_costo")
            End If
            txtTercero.Text = tabla.Rows(0).Item("nom_ter")
            txtObservacion.Text = tabla.Rows(0).Item("det_egreso")
            f_blnEncabezadoEncontrado = True
        Else
            f_blnEncabezadoEncontrado = False
            MsgBox("La orden de engreso no se encuentra registrada.", MsgBoxStyle.Information, g_strApp)
        End If
        ' The table is closed on both the found and the not-found path.
        pg.dtCerrar(tabla)
    End Function

    ''' <summary>
    ''' Rebuilds dgvDetalle from the detail view for the number in txtNumeroEgreso, so it depends on
    ''' f_blnEncabezadoEncontrado having filled that box first.
    ''' </summary>
    Private Sub Detalle()

        Dim tabla As DataTable = SqlS.f_dtDataTable("SELECT * FROM view_alm_orden_egreso_detalle " & _
                                                    "WHERE num_egreso = '" & Replace(txtNumeroEgreso.Text, "'", "''") & "'", g_strConexion)
        dgvDetalle.RowCount = 0
        If tabla.Rows.Count <> 0 Then
            Dim item As Integer
            For item = 0 To tabla.Rows.Count - 1
                dgvDetalle.Rows.Add()
                ' Each row just added is the last one, so RowCount - 1 addresses it.
                dgvDetalle.Rows(dgvDetalle.RowCount - 1).Cells("cod_articulo").Value = tabla.Rows(item).Item("cod_articulo")
                dgvDetalle.Rows(dgvDetalle.RowCount - 1).Cells("nom_articulo").Value = tabla.Rows(item).Item("nom_articulo")
                dgvDetalle.Rows(dgvDetalle.RowCount - 1).Cells("can_articulo").Value = tabla.Rows(item).Item("can_articulo")
                dgvDetalle.Rows(dgvDetalle.RowCount - 1).Cells("val_articulo").Value = tabla.Rows(item).Item("val_articulo")
                dgvDetalle.Rows(dgvDetalle.RowCount - 1).Cells("codigo_debito").Value = tabla.Rows(item).Item("codigo_debito")
                dgvDetalle.Rows(dgvDetalle.RowCount - 1).Cells("cuenta_debito").Value = tabla.Rows(item).Item("cuenta_debito")
                dgvDetalle.Rows(dgvDetalle.RowCount - 1).Cells("codigo_credito").Value = tabla.Rows(item).Item("codigo_credito")
                dgvDetalle.Rows(dgvDetalle.RowCount - 1).Cells("cuenta_credito").Value = tabla.Rows(item).Item("cuenta_credito")
                With dgvDetalle
                    ' The line total is quantity times unit value through f_Val. For example, 3
                    ' and 12.5 give 37.5.
                    .Rows(.RowCount - 1).Cells("total").Value = f_Val(.Rows(.RowCount - 1).Cells("can_articulo").Value) * _
                                                                f_Val(.Rows(.RowCount - 1).Cells("val_articulo").Value)
                End With
                ' CalcularTotal runs after every added row, so after the last iteration it covers
                ' all the lines.
                CalcularTotal()
            Next
        End If
        pg.dtCerrar(tabla)
    End Sub

    Private Sub tsmImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmImprimir.Click
    End Sub
    
    ''' <summary>
    ''' Each activation shows the toolbar and menu. The permission check here runs only after Shown
    ''' has set m_blnMostrado, because on first display Activated fires before Shown and Shown does
    ''' that check itself.
    ''' </summary>
    Private Sub frmOrdenEgreso_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ts.Visible = True
        VisibleMenu(True)
        If m_blnMostrado = True Then
            If f_ActivarBarra(SqlS.f_Permiso("Seleccionar", mdlVariable.ORDEN_EGRESO, g_strConexion)).PermisoSelect = False Then
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Hides this form's menu entries whenever another window takes focus.
    ''' </summary>
    Private Sub frmOrdenEgreso_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        VisibleMenu(False)
    End Sub

    ''' <summary>
    ''' Hides the shared toolbar ts and disposes the form once it is closed.
    ''' </summary>
    Private Sub frmOrdenEgreso_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ts.Visible = False
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Defaults the exit date to today, opens the first tab and disables the fourth tab (index 3).
    ''' </summary>
    Private Sub frmOrdenEgreso_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        mskFechaEgreso.Text = Format(Now(), "dd/MM/yyyy")
        tabEgreso.SelectedIndex = 0
        tabEgreso.TabPages(3).Enabled = False
        With dgvDetalle
            ' With AutoGenerateColumns off, the grid keeps only its designed columns, which the
            ' code addresses by name.
            .AutoGenerateColumns = False
        End With
    End Sub

    Private Sub frmOrdenEgreso_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        'Forzando el permiso de lectura al usuario 
        If f_ActivarBarra(SqlS.f_Permiso("Seleccionar", mdlVariable.ORDEN_EGRESO, g_strConexion)).PermisoSelect = False Then
            Me.Close()
        End If
        Me.WindowState = FormWindowState.Maximized
        m_blnMostrado = True
    End Sub

    ''' <summary>
    ''' Refreshes the type flags first and then clears the party fields. Clearing the identification
    ''' also fires its TextChanged handler, which finds an empty code and looks nothing up.
    ''' </summary>
    Private Sub cboTipoEgreso_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTipoEgreso.SelectedIndexChanged
        If cboTipoEgreso.Text <> "" Then
            Interno_Externo()
        End If
        txtIdentificacionTercero.Text = ""
        txtTercero.Text = ""
    End Sub

    ''' <summary>
    ''' Reads the exit type row selected by the combo's ItemData, stores its interno_externo and
    ''' afecta_contabilidad flags, and relabels the party group as cost center ("I") or supplier.
    ''' When no row exists, both flags become empty, so the identification handler searches nothing.
    ''' </summary>
    Private Sub Interno_Externo()
        On Error GoTo Error1
        Dim dtmDatos As DataTable
        ' ItemData is concatenated without quotes, so the type code is compared as a number.
        dtmDatos = SqlS.f_dtDataTable("SELECT *  " & _
                                      "FROM alm_orden_egreso_tipo " & _
                                      "WHERE cod_tipo_egreso = " & _
                                      pg.ItemData(cboTipoEgreso), g_strConexion)
        If dtmDatos.Rows.Count <> 0 Then
            m_strInternoExterno = dtmDatos.Rows(0).Item("interno_externo")
            m_strTipoEgresoAfectaContabilidad = dtmDatos.Rows(0).Item("afecta_contabilidad")
            If m_strInternoExterno = "I" Then
                lblIdentificacion.Text = "Código:"
                lblNombre.Text = "Centro de Costo:"
                grpTercero.Text = " Centro de Costo "
            Else
                grpTercero.Text = " Proveedor "
                lblIdentificacion.Text = "Identificación:"
                lblNombre.Text = "Proveedor:"
            End If
        Else
            m_strInternoExterno = ""
            m_strTipoEgresoAfectaContabilidad = ""
        End If
        dtCerrar(dtmDatos)
Error1:
        Dim str_Mensaje As String = ""
        f_blnError(str_Mensaje)
    End Sub


    ''' <summary>
    ''' Clears the party name first. A lookup happens only when an exit type is chosen and an
    ''' identification is typed: "I" searches cost centers, "E" searches third parties, and any
    ''' other flag value does nothing.
    ''' </summary>
    Private Sub txtIdentificacionTercero_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIdentificacionTercero.TextChanged
        txtTercero.Text = ""
        If cboTipoEgreso.Text = "" Then Exit Sub
        If m_strInternoExterno = "I" And txtIdentificacionTercero.Text <> "" Then
            BuscarCentroCosto()
        ElseIf m_strInternoExterno = "E" And txtIdentificacionTercero.Text <> "" Then
            BuscarTercero()
        End If
    End Sub
    ''' <summary>
    ''' Matches cod_centro_costo exactly. On a hit it sets the name and m_strCodigoTercero, and sets
    ''' the accounting party to g_strCodigoEntidad. On a miss it clears the name and code but leaves
    ''' m_strCodigoTerceroContabilidad as it was.
    ''' </summary>
    Public Sub BuscarCentroCosto()
        On Error GoTo Error1
        Cursor.Current = Cursors.WaitCursor
        Dim tabla As DataTable = SqlS.f_dtDataTable("SELECT * " & _
                                                    "FROM centro_costo " & _
                                                    "WHERE cod_centro_costo='" & Replace(txtIdentificacionTercero.Text, "'", "''") & "'", g_strConexion)
        If tabla.Rows.Count <> 0 Then
            txtTercero.Text = tabla.Rows(0).Item("nom_centro_costo")
            m_strCodigoTercero = tabla.Rows(0).Item("cod_centro_costo")
            m_strCodigoTerceroContabilidad = g_strCodigoEntidad
        Else
            txtTercero.Text = ""
            m_strCodigoTercero = ""
        End If
        pg.dtCerrar(tabla)
Error1:
        Dim str_Mensaje As String = ""
        f_blnError(str_Mensaje)
    End Sub
    ''' <summary>
    ''' Matches third parties by nit_ter. On a hit the party code comes from cod_ter, and the
    ''' accounting party is again g_strCodigoEntidad.
    ''' </summary>
    Public Sub BuscarTercero()
        On Error GoTo Error1
        Dim tabla As DataTable = SqlS.f_dtDataTable("SELECT * " & _
                                                    "FROM view_tercero " & _
                                                    "WHERE nit_ter ='" & Replace(txtIdentificacionTercero.Text, "'", "''") & "'", g_strConexion)
        If tabla.Rows.Count > 0 Then
            ' Asterisks are stripped from the stored name, so AB*C is displayed as ABC.
            txtTercero.Text = Replace(tabla.Rows(0).Item("nom_ter"), "*", "")
            m_strCodigoTercero = tabla.Rows(0).Item("cod_ter")
            m_strCodigoTerceroContabilidad = g_strCodigoEntidad
        Else
            txtTercero.Text = ""
            m_strCodigoTercero = ""
        End If
Error1:
        Dim str_Mensaje As String = ""
        f_blnError(str_Mensaje)
    End Sub
    ''' <summary>
    ''' When the type is marked "N", the general article view is used and no accounting accounts are
    ''' loaded. Any other flag value, including "S" and empty, reads the view filtered by exit type,
    ''' which also supplies the debit, credit and NIIF accounts. A missing article resets value and
    ''' quantity to "0".
    ''' </summary>
    Private Sub BuscarArticulo()
        On Error GoTo Error1
        Dim tblDatos As DataTable
        If m_strTipoEgresoAfectaContabilidad = "N" Then
            tblDatos = SqlS.f_dtDataTable("SELECT * " & _
                                          "FROM view_alm_articulo " & _
                                          "WHERE cod_articulo ='" & Replace(txtCodigoArticulo.Text, "'", "''") & "'", g_strConexion)
            If tblDatos.Rows.Count > 0 Then
                With tblDatos.Rows(0)
                    txtArticulo.Text = f_strNulo(.Item("nom_articulo"))
                    txtExistencias.Text = f_strNulo(.Item("existencias"))
                    txtValor.Text = f_strNulo(.Item("val_promedio"))
                    txtCodigoDebito.Text = ""
                    txtCuentaDebito.Text = ""
                End With
            Else
                txtArticulo.Text = ""
                txtValor.Text = "0"
                txtcan_articulo.Text = "0"
                txtCodigoDebito.Text = ""
                txtCuentaDebito.Text = ""
                txtCodigoCredito.Text = ""
                txtCuentaCredito.Text = ""
                txtCodigoDebitoniif.Text = ""
                txtCuentaDebitoniif.Text = ""
                txtCodigoCreditoniif.Text = ""
                txtCuentaCreditoniif.Text = ""
            End If
        Else
            tblDatos = SqlS.f_dtDataTable("SELECT * FROM view_alm_articulo_orden_egreso_tipo_contabilidad " & _
                                        "WHERE cod_articulo ='" & Replace(txtCodigoArticulo.Text, "'", "''") & "' " & _
                                        "and cod_tipo_egreso='" & cboTipoEgreso.Items(cboTipoEgreso.SelectedIndex).ItemData & "'", g_strConexion)
            If tblDatos.Rows.Count > 0 Then
                With tblDatos.Rows(0)
                    txtArticulo.Text = f_strNulo(.Item("nom_articulo"))
                    txtExistencias.Text = f_strNulo(.Item("existencias"))
                    txtValor.Text = f_strNulo(.Item("val_promedio"))
                    txtCodigoDebito.Text = f_strNulo(.Item("debito_codigo"))
                    txtCuentaDebito.Text = f_strNulo(.Item("debito_cuenta"))
                    txtCodigoCredito.Text = f_strNulo(.Item("credito_codigo"))
                    txtCuentaCredito.Text = f_strNulo(.Item("credito_cuenta"))
                    txtCodigoDebitoniif.Text = f_strNulo(.Item("debito_codigo_niif"))
                    txtCuentaDebitoniif.Text = f_strNulo(.Item("debito_cuenta_niif"))
                    txtCodigoCreditoniif.Text = f_strNulo(.Item("credito_codigo_niif"))
                    txtCuentaCreditoniif.Text = f_strNulo(.Item("credito_cuenta_niif"))
                    ' Runs after txtExistencias has been filled, so the stock warning sees the
                    ' loaded quantity.
                    avisoexistencias()
                End With
            Else
                txtArticulo.Text = ""
                txtValor.Text = "0"
                txtcan_articulo.Text = "0"
                txtCodigoDebito.Text = ""
                txtCuentaDebito.Text = ""
                txtCuentaCredito.Text = ""
                txtCodigoCredito.Text = ""
                txtCodigoDebitoniif.Text = ""
                txtCuentaDebitoniif.Text = ""
                txtCuentaCreditoniif.Text = ""
                txtCodigoCreditoniif.Text = ""
            End If

        End If

Error1:
        Dim str_Mensaje As String = ""
        f_blnError(str_Mensaje)
    End Sub

    Private Sub txtCodigoArticulo_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoArticulo.SizeChanged

    End Sub

    ''' <summary>
    ''' A lookup needs both an article code and an exit type; otherwise only the article name is
    ''' cleared.
    ''' </summary>
    Private Sub txtCodigoArticulo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoArticulo.TextChanged
        txtArticulo.Text = ""
        If txtCodigoArticulo.Text <> "" And cboTipoEgreso.Text <> "" Then
            BuscarArticulo()
        End If
    End Sub

    ''' <summary>
    ''' Clearing the account name first means a failed or rejected lookup leaves it blank.
    ''' </summary>
    Private Sub txtCodigoCredito_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoCredito.TextChanged
        txtCuentaCredito.Text = ""
        If txtCodigoCredito.Text <> "" Then
            BuscarCuentaCredito()
        End If
    End Sub

    ''' <summary>
    ''' Searches the chart of accounts by code for the year of the server's date, not the local
    ''' clock.
    ''' </summary>
    Private Sub BuscarCuentaCredito()
        On Error GoTo Error1
        Dim tblTabla As DataTable
        tblTabla = SqlS.f_dtDataTable("SELECT * FROM Contabilidad " & _
                                      "WHERE cod_cue ='" & Replace(txtCodigoCredito.Text, "'", "''") & "'" & _
                                      " AND anno_con = " & CStr(Year(SqlS.f_dtmFechaServidor(g_strConexion))) & "", g_strConexion)
        ' If the code appears more than once that year, the query is repeated keeping only rows
        ' with aux_ter = 'S'. When none of them match, the count is 0 and the name is cleared.
        If tblTabla.Rows.Count > 1 Then
            tblTabla = SqlS.f_dtDataTable("SELECT * FROM Contabilidad WHERE cod_cue = '" & Replace(txtCodigoCredito.Text, "'", "''") & "' AND anno_con = " & CStr(Year(SqlS.f_dtmFechaServidor(g_strConexion))) & " AND aux_ter='S'", g_strConexion)
        End If
        If tblTabla.Rows.Count <> 0 Then
            ' An account with both Rec_Mov and Aux_Ter set to "N" is refused: focus returns to the
            ' code box and no name is shown.
            If tblTabla.Rows(0).Item("Rec_Mov") = "N" And _
            tblTabla.Rows(0).Item("Aux_Ter") = "N" Then
                txtCodigoCredito.Focus()
                Exit Sub

            End If
            txtCuentaCredito.Text = tblTabla.Rows(0).Item("nom_cue")
        Else
            txtCuentaCredito.Text = ""
        End If
Error1:
        Dim str_Mensaje As String = ""
        f_blnError(str_Mensaje)
    End Sub

    ''' <summary>
    ''' A new article line is added to the grid only after f_blnDatosCorrectosArticulo accepts the
    ''' entered data.
    ''' </summary>
    Private Sub btnAsignar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAsignar.Click
        If f_blnDatosCorrectosArticulo() = False Then Exit Sub
        ArticuloLlenarGrilla()
    End Sub

#Region "TabEgresos"

#End Region
End Class
