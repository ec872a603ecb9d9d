' Loads article and third-party data for an inventory entry order form into its grid, text boxes
' and form-level fields, and checks an entry before it is accepted. Typing an article code runs
' BuscarArticulo, but only once an entry type is chosen; it fills the entry boxes and, for entry
' types that post to accounting, the debit, credit, VAT, ICA and NIIF account strings. Typing an
' identification looks up a cost centre for internal types or a third party for external types.
' f_blnDatosCorrectosArticulo then reads the values those lookups left behind, so it only makes
' sense after them.
Partial Public Class frmOrdenIngreso
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the detail grid's current row with the article's name, inventory and causation codes
    ''' and accounts, and their NIIF counterparts, keyed by that row's cod_articulo cell. It needs
    ''' dgvDetalle.CurrentRow to be set.
    ''' </summary>
    Private Sub Buscar_Articulo()
        On Error GoTo L0
        Dim dtArticulo As DataTable
        ' Appending "" turns a Nothing cell into an empty string before single quotes are doubled.
        ' For example, O'X is sent as O''X.
        dtArticulo = SqlS.f_dtDataTable("SELECT * FROM view_alm_articulo WHERE cod_articulo = '" & Replace(dgvDetalle.Item("cod_articulo", dgvDetalle.CurrentRow.Index).Value & "", "'", "''") & "'", g_strConexion)
        ' If several rows match, only the first is used.
        If dtArticulo.Rows.Count > 0 Then
            dgvDetalle.Item("nom_articulo", dgvDetalle.CurrentRow.Index).Value = dtArticulo.Rows(0).Item("nom_articulo")
            dgvDetalle.Item("codigo_inventario", dgvDetalle.CurrentRow.Index).Value = dtArticulo.Rows(0).Item("codigo_inventario")
            dgvDetalle.Item("cuenta_inventario", dgvDetalle.CurrentRow.Index).Value = dtArticulo.Rows(0).Item("cuenta_inventario")
            dgvDetalle.Item("codigo_causacion", dgvDetalle.CurrentRow.Index).Value = dtArticulo.Rows(0).Item("codigo_causacion")
            dgvDetalle.Item("cuenta_causacion", dgvDetalle.CurrentRow.Index).Value = dtArticulo.Rows(0).Item("cuenta_causacion")

            dgvDetalle.Item("codigo_inventario_niif", dgvDetalle.CurrentRow.Index).Value = dtArticulo.Rows(0).Item("codigo_inventario_niif")
            dgvDetalle.Item("cuenta_inventario_niif", dgvDetalle.CurrentRow.Index).Value = dtArticulo.Rows(0).Item("cuenta_inventario_niif")
            dgvDetalle.Item("codigo_causacion_niif", dgvDetalle.CurrentRow.Index).Value = dtArticulo.Rows(0).Item("codigo_causacion_niif")
            dgvDetalle.Item("cuenta_causacion_niif", dgvDetalle.CurrentRow.Index).Value = dtArticulo.Rows(0).Item("cuenta_causacion_niif")

        Else
            ' On no match the name, code and account columns are set to empty strings.
            dgvDetalle.Item("nom_articulo", dgvDetalle.CurrentRow.Index).Value = ""
            dgvDetalle.Item("codigo_inventario", dgvDetalle.CurrentRow.Index).Value = ""
            dgvDetalle.Item("cuenta_inventario", dgvDetalle.CurrentRow.Index).Value = ""
            dgvDetalle.Item("codigo_causacion", dgvDetalle.CurrentRow.Index).Value = ""
            dgvDetalle.Item("cuenta_causacion", dgvDetalle.CurrentRow.Index).Value = ""
            dgvDetalle.Item("codigo_inventario_niif", dgvDetalle.CurrentRow.Index).Value = ""
            dgvDetalle.Item("cuenta_inventario_niif", dgvDetalle.CurrentRow.Index).Value = ""
            dgvDetalle.Item("codigo_causacion_niif", dgvDetalle.CurrentRow.Index).Value = ""
            dgvDetalle.Item("cuenta_causacion_niif", dgvDetalle.CurrentRow.Index).Value = ""
        End If
        dtCerrar(dtArticulo)
' Execution reaches L0 both after a runtime error and after normal completion, so f_blnError is
' called with an empty string either way.
L0:
        Dim strError As String = ""
        f_blnError(strError)
    End Sub

    ''' <summary>
    ''' Fills the article entry boxes from txtCodigoArticulo. It also sets the form-level account
    ''' strings that validation and later posting read.
    ''' </summary>
    Private Sub BuscarArticulo()
        On Error GoTo L0
        ' Everything is cleared first. When the entry type does not affect accounting, the account
        ' strings therefore stay empty even if the article is found.
        strCodigoInventario = ""
        strCuentaInventario = ""
        strCodigoCausacion = ""
        strCuentaCausacion = ""
        strCodigoCuentaIVA = ""
        strNombreCuentaIVA = ""
        strCodigoCuentaICA = ""
        strNombreCuentaICA = ""

        strCodigoInventarioniif = ""
        strCuentaInventarioniif = ""
        strCodigoCausacionniif = ""
        strCuentaCausacionniif = ""
        strCodigoCuentaIVAniif = ""
        strNombreCuentaIVAniif = ""
        ' Only the exact value "N" takes the non-accounting path; any other value, "S" or empty
        ' included, uses the accounting view below.
        If m_strTipoIngresoAfectaContabilidad = "N" Then
            Dim dtArticulo As DataTable
            dtArticulo = SqlS.f_dtDataTable("SELECT * FROM view_alm_articulo WHERE cod_articulo ='" & Replace(txtCodigoArticulo.Text, "'", "''") & "'", g_strConexion)
            If dtArticulo.Rows.Count > 0 Then
                txtArticulo.Text = dtArticulo.Rows(0).Item("nom_articulo")
                txtIva.Text = dtArticulo.Rows(0).Item("iva_articulo")
                txtIca.Text = dtArticulo.Rows(0).Item("ica_articulo")
                ' Only articles with maneja_serie "S" enable the serial box. The serial length
                ' limit comes from cantidad_digito_serie; otherwise the box is disabled and
                ' limited to one character.
                If dtArticulo.Rows(0).Item("maneja_serie") = "S" Then
                    Act(txtSerial)
                    txtSerial.MaxLength = dtArticulo.Rows(0).Item("cantidad_digito_serie")
                Else
                    Des(txtSerial)
                    txtSerial.MaxLength = "1"
                End If
            Else

                ' A failed lookup also resets the value, quantity, serial and tax boxes, so
                ' nothing from the previous article survives. A successful lookup leaves value and
                ' quantity as the user typed them.
                txtArticulo.Text = ""
                txtValor.Text = 0
                txtcan_articulo.Text = 0
                txtSerial.Text = ""
                txtIva.Text = 0
                txtIca.Text = 0
                strCodigoInventario = ""
                strCuentaInventario = ""
                strCodigoCausacion = ""
                strCuentaCausacion = ""
                strCodigoCuentaIVA = ""
                strNombreCuentaIVA = ""
                strCodigoCuentaICA = ""
                strNombreCuentaICA = ""

                strCodigoInventarioniif = ""
                strCuentaInventarioniif = ""
                strCodigoCausacionniif = ""
                strCuentaCausacionniif = ""
                strCodigoCuentaIVAniif = ""
                strNombreCuentaIVAniif = ""
                txtSerial.MaxLength = "1"
                Des(txtSerial)
            End If
        Else
            Dim dtArticulo As DataTable
            ' The accounting view is filtered by both the article and the ItemData of the selected
            ' entry type, so the same article can carry different accounts per type. A selected
            ' item must exist in cboTipoIngreso.
            dtArticulo = SqlS.f_dtDataTable("SELECT * FROM view_alm_articulo_orden_ingreso_tipo_contabilidad WHERE cod_articulo ='" & Replace(txtCodigoArticulo.Text, "'", "''") & "'" & " and cod_tipo_ingreso='" & Replace(cboTipoIngreso.Items(cboTipoIngreso.SelectedIndex).ItemData & "", "'", "''") & "'", g_strConexion)
            If dtArticulo.Rows.Count > 0 Then
                txtArticulo.Text = dtArticulo.Rows(0).Item("nom_articulo")
                txtIva.Text = dtArticulo.Rows(0).Item("iva_articulo")
                txtIca.Text = dtArticulo.Rows(0).Item("ica_articulo")
                If dtArticulo.Rows(0).Item("maneja_serie") = "S" Then
                    Act(txtSerial)
                    txtSerial.MaxLength = dtArticulo.Rows(0).Item("cantidad_digito_serie")
                Else
                    Des(txtSerial)
                    txtSerial.MaxLength = "1"
                End If

                ' Each account value goes through f_strNulo and Trim before being stored. A blank
                ' or padded value in the view ends up as an empty or trimmed string, which is what
                ' validation tests against "".
                strCodigoInventario = Trim(f_strNulo(dtArticulo.Rows(0).Item("debito_codigo")))
                strCuentaInventario = Trim(f_strNulo(dtArticulo.Rows(0).Item("debito_cuenta")))
                strCodigoCausacion = Trim(f_strNulo(dtArticulo.Rows(0).Item("credito_codigo")))
                strCuentaCausacion = Trim(f_strNulo(dtArticulo.Rows(0).Item("credito_cuenta")))
                strCodigoCuentaIVA = Trim(f_strNulo(dtArticulo.Rows(0).Item("codigo_cuenta_iva")))
                strNombreCuentaIVA = Trim(f_strNulo(dtArticulo.Rows(0).Item("nombre_cuenta_iva")))
                strCodigoCuentaICA = Trim(f_strNulo(dtArticulo.Rows(0).Item("codigo_cuenta_ica")))
                strNombreCuentaICA = Trim(f_strNulo(dtArticulo.Rows(0).Item("nombre_cuenta_ica")))

                strCodigoInventarioniif = Trim(f_strNulo(dtArticulo.Rows(0).Item("debito_codigo_niif")))
                strCuentaInventarioniif = Trim(f_strNulo(dtArticulo.Rows(0).Item("debito_cuenta_niif")))
                strCodigoCausacionniif = Trim(f_strNulo(dtArticulo.Rows(0).Item("credito_codigo_niif")))
                strCuentaCausacionniif = Trim(f_strNulo(dtArticulo.Rows(0).Item("credito_cuenta_niif")))
                strCodigoCuentaIVAniif = Trim(f_strNulo(dtArticulo.Rows(0).Item("codigo_iva_niif")))
                strNombreCuentaIVAniif = Trim(f_strNulo(dtArticulo.Rows(0).Item("cuenta_iva_niif")))

            Else

                ' Unlike the non-accounting path, this clears the account strings again after the
                ' reset at the top. It also clears the entry boxes, so no partial data remains.
                txtArticulo.Text = ""
                strCodigoInventario = ""
                strCuentaInventario = ""
                strCodigoCausacion = ""
                strCuentaCausacion = ""
                strCodigoCuentaIVA = ""
                strNombreCuentaIVA = ""
                strCodigoCuentaICA = ""
                strNombreCuentaICA = ""

                strCodigoInventarioniif = ""
                strCuentaInventarioniif = ""
                strCodigoCausacionniif = ""
                strCuentaCausacionniif = ""
                strCodigoCuentaIVAniif = ""
                strNombreCuentaIVAniif = ""

                txtValor.Text = 0
                txtcan_articulo.Text = 0
                txtSerial.Text = ""
                txtIva.Text = 0
                txtIca.Text = 0
                txtSerial.MaxLength = "1"
                Des(txtSerial)
            End If
        End If

L0:
        Dim strError As String = ""
        f_blnError(strError)
    End Sub
    'Pone el textbox de cboTipoIngreso vacio para que el evento de buscar articulo no se dispare simultaneamente al de busqueda de tercero.
    Private Sub txtCodigoArticulo_TextChanged(sender As Object, e As EventArgs) Handles txtCodigoArticulo.TextChanged
        ' BuscarArticulo reads cboTipoIngreso.SelectedIndex, so the lookup runs only when the
        ' combo shows text.
        If cboTipoIngreso.Text <> "" Then
            BuscarArticulo()
        End If
    End Sub

    Private Sub txtIdentificacionTercero_TextChanged(sender As Object, e As EventArgs) Handles txtIdentificacionTercero.TextChanged

        ' The previous third party is wiped on every keystroke, before any lookup. If no lookup
        ' matches, the form holds no third party.
        txtTercero.Text = ""
        m_strCodigoTercero = ""
        m_strCodigoTerceroContabilidad = ""
        strDireccionTercero = ""
        strCiudadTercero = ""

        'Pone el textbox de cboTipoIngreso vacio para que el evento de buscar tercero no se dispare simultaneamente al de busqueda de artículo
        If cboTipoIngreso.Text = "" Then
            Exit Sub
        End If

        'Si el tipo de ingreso requiere tercero interno, intenta obtener
        'el centro de utilidad con la identificación ingresada
        If m_strInternoExterno = "I" And txtIdentificacionTercero.Text <> "" Then
            ' m_strInternoExterno chooses the table. "I" searches cost centres, "E" searches third
            ' parties, and an empty identification searches nothing.
            BuscarCentroUtilidad()
            'Si el tipo de ingreso requiere un tercero externo, busca
            'el tercero en la base de datos
        ElseIf m_strInternoExterno = "E" And txtIdentificacionTercero.Text <> "" Then
            BuscarTercero()
        End If
    End Sub

    ''' <summary>
    ''' Treats the typed identification as a cost centre code. On a match, the accounting third
    ''' party becomes g_strCodigoEntidad, not the cost centre code.
    ''' </summary>
    Public Sub BuscarCentroUtilidad()
        On Error GoTo L0
        Dim dtCentroUtilidad As DataTable

        Cursor.Current = Cursors.WaitCursor
        'Busca el centro de utilidad por el código ingresado
        dtCentroUtilidad = SqlS.f_dtDataTable("SELECT * FROM centro_costo WHERE cod_centro_costo='" & Replace(txtIdentificacionTercero.Text, "'", "''") & "'", g_strConexion)

        If dtCentroUtilidad.Rows.Count <> 0 Then
            txtTercero.Text = dtCentroUtilidad.Rows(0).Item("nom_centro_costo")
            m_strCodigoTercero = dtCentroUtilidad.Rows(0).Item("cod_centro_costo")
            m_strCodigoTerceroContabilidad = g_strCodigoEntidad

        Else
            txtTercero.Text = ""
            m_strCodigoTercero = ""
            m_strCodigoTerceroContabilidad = ""
        End If
        dtCerrar(dtCentroUtilidad)
L0:
        Dim strError As String = ""
        f_blnError(strError)
    End Sub
    Public Sub BuscarTercero()
        On Error GoTo L0
        Dim dtTercero As DataTable

        ' Third parties are matched by nit_ter, while the stored codes come from cod_ter.
        dtTercero = SqlS.f_dtDataTable("SELECT * FROM view_tercero WHERE nit_ter ='" & Replace(txtIdentificacionTercero.Text, "'", "''") & "'", g_strConexion)
        If dtTercero.Rows.Count > 0 Then
            ' Asterisks are stripped from the displayed name only; the codes are stored unchanged.
            txtTercero.Text = Replace(dtTercero.Rows(0).Item("nom_ter"), "*", "")
            m_strCodigoTercero = dtTercero.Rows(0).Item("cod_ter")
            m_strCodigoTerceroContabilidad = dtTercero.Rows(0).Item("cod_ter")
            strDireccionTercero = dtTercero.Rows(0).Item("dir_ter")
            ' The city is built as municipality, a spaced hyphen, then department. For example,
            ' nom_mun "A" and nom_dep "B" give "A - B".
            strCiudadTercero = dtTercero.Rows(0).Item("nom_mun") + " - " + dtTercero.Rows(0).Item("nom_dep")
        Else
            txtTercero.Text = ""
            m_strCodigoTercero = ""
            strDireccionTercero = ""
            strCiudadTercero = ""
            m_strCodigoTerceroContabilidad = ""
        End If
        dtCerrar(dtTercero)
L0:
        Dim strError As String = ""
        f_blnError(strError)
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order, and the first failure shows a message, moves focus and leaves.
    ''' Exit Function leaves the Boolean result at its default, False, so only reaching the end
    ''' returns True.
    ''' </summary>
    Private Function f_blnDatosCorrectosArticulo() As Boolean
        If cboTipoIngreso.Text = "" Then
            MsgBox("Debe seleccionar el tipo de ingreso.", MsgBoxStyle.Information, g_strApp)
            tabIngreso.SelectedIndex = 0
            cboTipoIngreso.Focus()
            Exit Function
        End If


        If txtCodigoArticulo.Text = "" Then
            MsgBox("Debe ingresar un código de artículo que se encuentre registrado.", MsgBoxStyle.Information, g_strApp)
            txtCodigoArticulo.Focus()
            Exit Function
        End If
        ' An empty name means BuscarArticulo found no match, so an unregistered code is caught
        ' even when the code box is filled.
        If txtArticulo.Text = "" Then
            MsgBox("Debe ingresar un código de artículo que se encuentre registrado.", MsgBoxStyle.Information, g_strApp)
            txtCodigoArticulo.Focus()
            Exit Function
        End If
        ' Val reads the leading number and gives 0 for non-numeric text, and False compares as 0.
        ' So "abc" and "0" are rejected, "12abc" passes as 12, and "-3" passes.
        If txtcan_articulo.Text = "" Or Val(txtcan_articulo.Text) = False Then
            MsgBox("Debe ingresar el can_articulo del artículo.", MsgBoxStyle.Information, g_strApp)
            txtcan_articulo.Focus()
            Exit Function
        End If
        If txtValor.Text = "" Or Val(txtValor.Text) = False Then
            MsgBox("Debe ingresar el valor del artículo.", MsgBoxStyle.Information, g_strApp)
            txtValor.Focus()
            Exit Function
        End If
        ' The serial box is enabled only by BuscarArticulo for serialized articles, so the serial
        ' is required only for them.
        If txtSerial.Enabled = True Then
            If txtSerial.Text = "" Then
                MsgBox("Debe ingresar un número de serie.", MsgBoxStyle.Information, g_strApp)
                txtSerial.Focus()
                Exit Function
            End If
        End If
        ' Only type "S" is checked here, and only the inventory and causation code and account.
        ' The VAT, ICA and NIIF strings may still be empty.
        If m_strTipoIngresoAfectaContabilidad = "S" Then
            If strCodigoInventario = "" Then
                MsgBox("El artículo no tiene configurado las cuentas contables para el movimiento.", MsgBoxStyle.Information, g_strApp)
                txtCodigoArticulo.Focus()
                Exit Function
            End If
            If strCuentaInventario = "" Then
                MsgBox("El artículo no tiene configurado las cuentas contables para el movimiento.", MsgBoxStyle.Information, g_strApp)
                txtCodigoArticulo.Focus()
                Exit Function
            End If
            If strCodigoCausacion = "" Then
                MsgBox("El artículo no tiene configurado las cuentas contables para el movimiento.", MsgBoxStyle.Information, g_strApp)
                txtCodigoArticulo.Focus()
                Exit Function
            End If
            If strCuentaCausacion = "" Then
                MsgBox("El artículo no tiene configurado las cuentas contables para el movimiento.", MsgBoxStyle.Information, g_strApp)
                txtCodigoArticulo.Focus()
                Exit Function
            End If

        End If


        ' The serial is compared against every row's serial cell already in dgvDetalle, so the
        ' same serial cannot be added twice. An empty grid skips the loop.
        If txtSerial.Enabled = True Then
            Dim intFila As Long
            With dgvDetalle
                For intFila = 0 To .RowCount - 1
                    If .Rows(intFila).Cells("serial").Value = txtSerial.Text Then
                        MsgBox("El número de serie ya se encuentra asignado.", MsgBoxStyle.Information, g_strApp)
                        txtSerial.Focus()
                        Exit Function
                    End If
                Next
            End With
        End If

        Return True
    End Function
End Class
