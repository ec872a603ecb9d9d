''' <summary>
''' Lets the user pick one of four inventory reports (Kardex card, stock on hand, items at their
''' maximum, items at their minimum) and narrow it by movement number range, movement date range and
''' item code range before printing. The radio buttons choose the report and reset every filter
''' through LimpiarTabs, and each filter checkbox switches its own input boxes on or off. On print,
''' the handler checks the select permission, runs f_blnDatosCorrectos, builds caption text from the
''' filter boxes, and passes the WHERE clause from f_strDonde with a view and .rpt file to
''' ImprimirReporte. Item names are looked up by code when the code box loses focus or an item is
''' picked, and item validation depends on those names.
''' </summary>
Public Class frmReporteExistencias
    Friend g_strReporte As String
    Public Sub New()
        InitializeComponent()
    End Sub
    Private Sub frmReporteExistencias_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dispose()
    End Sub
    Private Sub frm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Resume Next lets the form load even if an image key is missing from the shared image
        ' list; GoTo 0 turns normal error handling back on afterwards.
        On Error Resume Next
        With mdisysfacturacion.img
            btnImprimir.Image = .Images.Item("imprimir2")
            btnCancelar.Image = .Images.Item("cerrar")
        End With
        On Error GoTo 0
    End Sub
    Private Sub frmReporteExistencias_closed(sender As Object, e As EventArgs) Handles Me.FormClosed
        Dispose()
    End Sub
    ''' <summary>
    ''' Clears the target box first, so an empty or unknown code leaves no stale name behind.
    ''' f_blnDatosCorrectos relies on this because it tests the name boxes, not the code boxes. The
    ''' target is late-bound, so any control with a Text property works.
    ''' </summary>
    Private Sub BuscarArticulo(strCodigo As String, sender As Object)
        Dim dtDataTable As DataTable
        Dim strSQL As String

        sender.text = ""

        If strCodigo.Length = 0 Then
            Exit Sub
        End If

        ' Single quotes are doubled so the code stays inside the SQL literal; for example, A'1
        ' becomes 'A''1'.
        strSQL = "SELECT nom_articulo FROM alm_articulo WHERE cod_articulo ='" & strCodigo.Replace("'", "''") & "'"

        dtDataTable = SqlS.f_dtDataTable(strSQL, g_strConexion)

        With dtDataTable
            ' Only the first row is used; if there is no match, the box stays empty from the clear
            ' above.
            If .Rows.Count > 0 Then
                sender.Text = .Rows(0).Item("nom_articulo")
            End If
        End With
    End Sub

    ''' <summary>
    ''' Works like BuscarArticulo but searches third parties by nit_ter. It puts cod_ter in the
    ''' target's Tag and nom_ter in its Text, and reports any exception through pg.f_blnError
    ''' instead of raising it.
    ''' </summary>
    Friend Sub BuscarTercero(ByVal strCodigo As String, ByVal sender As Object)
        Try
            Dim dtDataTable As DataTable
            Dim strSQL As String

            sender.text = ""
            sender.tag = ""

            If strCodigo.Length = 0 Then
                Exit Sub
            End If

            strSQL = "SELECT cod_ter, nit_ter, nom_ter FROM tercero WHERE nit_ter = '" & strCodigo.Replace("'", "''") & "'"

            dtDataTable = SqlS.f_dtDataTable(strSQL, g_strConexion)

            With dtDataTable
                If .Rows.Count > 0 Then
                    sender.Tag = .Rows(0).Item("cod_ter")
                    sender.Text = .Rows(0).Item("nom_ter")
                End If
            End With
        Catch ex As Exception
            pg.f_blnError("")
        End Try
    End Sub
    ''' <summary>
    ''' Returns True only when every enabled filter is complete and consistent. Each failure shows a
    ''' message, switches to the tab that holds the bad field and focuses it. Exit Function then
    ''' leaves the Boolean at its default False. Checks stop at the first failure.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        If tbpMovimiento IsNot Nothing Then
            If chkNumeroMovimiento.Checked Then
                If txtNumeroMovimientoInicial.Text = "" Then
                    MessageBox.Show("Debe ingresar el número inicial.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    tbc.SelectTab("tbpMovimiento")
                    txtNumeroMovimientoInicial.Focus()
                    Exit Function
                End If

                If txtNumeroMovimientoFinal.Text = "" Then
                    MessageBox.Show("Debe ingresar el número final.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    tbc.SelectTab("tbpMovimiento")
                    txtNumeroMovimientoFinal.Focus()
                    Exit Function
                End If

                ' Equal texts are rejected before the numeric comparison, so a range such as 10 to
                ' 10 fails here with its own message.
                If txtNumeroMovimientoInicial.Text = txtNumeroMovimientoFinal.Text Then
                    MessageBox.Show("Los números no deben ser iguales.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    tbc.SelectTab("tbpMovimiento")
                    txtNumeroMovimientoFinal.Focus()
                    Exit Function
                End If

                ' Compares through pg.f_Val so the numbers are ordered by value, not as text; 9 to
                ' 10 passes, but 10 to 9 is rejected.
                If pg.f_Val(txtNumeroMovimientoInicial.Text) > pg.f_Val(txtNumeroMovimientoFinal.Text) Then
                    MessageBox.Show("El número inicial no debe ser mayor al final.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    tbc.SelectTab("tbpMovimiento")
                    txtNumeroMovimientoInicial.Focus()
                    Exit Function
                End If
            End If

            If chkFechaMovimiento.Checked Then
                ' Both dates must pass f_blnFechaCorrecta before any CDate call below, so the
                ' later conversions run only on text it has accepted.
                If f_blnFechaCorrecta(mskFechaInicial, True) = False Then
                    Exit Function
                End If

                If f_blnFechaCorrecta(mskFechaFinal, True) = False Then
                    Exit Function
                End If

                If CDate(mskFechaInicial.Text) > Now Then
                    MessageBox.Show("La fecha inicial no deben ser mayor que la fecha actual.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    tbc.SelectTab("tbpMovimiento")
                    mskFechaInicial.Focus()
                    Exit Function
                End If

                If CDate(mskFechaFinal.Text) > Now Then
                    MessageBox.Show("La fecha final no deben ser mayor que la fecha actual.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    tbc.SelectTab("tbpMovimiento")
                    mskFechaFinal.Focus()
                    Exit Function
                End If

                ' A one-day range is refused; the start date must be strictly earlier than the end
                ' date.
                If CDate(mskFechaInicial.Text) = CDate(mskFechaFinal.Text) Then
                    MessageBox.Show("Las fechas no deben ser iguales.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    tbc.SelectTab("tbpMovimiento")
                    mskFechaFinal.Focus()
                    Exit Function
                End If

                If CDate(mskFechaInicial.Text) > CDate(mskFechaFinal.Text) Then
                    MessageBox.Show("La fecha inicial no debe ser mayor a la final.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    tbc.SelectTab("tbpMovimiento")
                    mskFechaInicial.Focus()
                    Exit Function
                End If
            End If
        End If

        If tbpArticulo IsNot Nothing Then
            If chkArticulo.Checked Then
                ' The name boxes are checked rather than the code boxes: a code that
                ' BuscarArticulo did not find leaves its name empty and fails here, while focus
                ' goes to the matching code box.
                If txtArticuloInicial.Text = "" Then
                    MessageBox.Show("Debe ingresar el artículo inicial.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    tbc.SelectTab("tbpArticulo")
                    txtCodigoArticuloIncial.Focus()
                    Exit Function
                End If

                If txtArticuloFinal.Text = "" Then
                    MessageBox.Show("Debe ingresar el artículo final.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    tbc.SelectTab("tbpArticulo")
                    txtCodigoArticuloFinal.Focus()
                    Exit Function
                End If
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' Brings every filter back to its unchecked, empty state. The masked boxes get their
    ''' placeholder pattern, and the zero-balance option is disabled until the stock-on-hand report
    ''' turns it back on.
    ''' </summary>
    Private Sub LimpiarTabs()
        chkNumeroMovimiento.Checked = False
        txtNumeroMovimientoInicial.Text = ""
        txtNumeroMovimientoFinal.Text = ""
        chkFechaMovimiento.Checked = False
        mskFechaInicial.Text = "__/__/____"
        mskFechaFinal.Text = "__/__/____"
        tbpArticulo.Enabled = True
        chkArticulo.Checked = False
        txtCodigoArticuloIncial.Text = ""
        txtArticuloInicial.Text = ""
        txtCodigoArticuloFinal.Text = ""
        txtArticuloFinal.Text = ""
        chkSaldoCero.Checked = False
        chkSaldoCero.Enabled = False
    End Sub
    ''' <summary>
    ''' A radio switch raises CheckedChanged on both the radio being checked and the one being
    ''' unchecked. The Select Case works only from the sender's name, without testing Checked, and
    ''' every call starts with LimpiarTabs.
    ''' </summary>
    Private Sub rbt_CheckedChanged(sender As Object, e As EventArgs) Handles rbtTarjetaKardex.CheckedChanged, rbtExistencias.CheckedChanged, rbtArticuloMaximo.CheckedChanged, rbtArticuloMinimo.CheckedChanged
        Try

            LimpiarTabs()
            Select Case sender.name.ToString.ToLower
                Case "rbttarjetakardex"
                Case "rbtexistencias"
                    chkSaldoCero.Enabled = True
                Case "rbtarticulomaximo", "rbtarticulominimo"
                    chkSaldoCero.Enabled = False
                    chkSaldoCero.Checked = False
            End Select
        Catch ex As Exception
            pg.f_blnError("")
        End Try
    End Sub

    Private Sub chkNumeroMovimiento_CheckedChanged(sender As Object, e As EventArgs) Handles chkNumeroMovimiento.CheckedChanged
        ' The first call of each pair passes the first box of the range as the third argument, and
        ' the second call passes Nothing.
        pg.ActDes(txtNumeroMovimientoInicial, chkNumeroMovimiento.Checked, txtNumeroMovimientoInicial, "Vacio", "Vacio")
        pg.ActDes(txtNumeroMovimientoFinal, chkNumeroMovimiento.Checked, Nothing, "Vacio", "Vacio")
    End Sub

    Private Sub chkFechaMovimiento_CheckedChanged(sender As Object, e As EventArgs) Handles chkFechaMovimiento.CheckedChanged
        pg.ActDes(mskFechaInicial, chkFechaMovimiento.Checked, mskFechaInicial, "Vacio", "Vacio")
        pg.ActDes(mskFechaFinal, chkFechaMovimiento.Checked, Nothing, "Vacio", "Vacio")
    End Sub

    Private Sub chkArticulo_CheckedChanged(sender As Object, e As EventArgs) Handles chkArticulo.CheckedChanged
        pg.ActDes(txtCodigoArticuloIncial, chkArticulo.Checked, txtCodigoArticuloIncial, "Vacio", "Vacio")
        pg.ActDes(txtCodigoArticuloFinal, chkArticulo.Checked, Nothing, "Vacio", "Vacio")

        btnSeleccionarArticuloInicial.Enabled = chkArticulo.Checked
        btnSeleccionarArticuloFinal.Enabled = chkArticulo.Checked

        ' Unchecking clears both code and name boxes, so hidden values cannot reach validation or
        ' the printed caption.
        If chkArticulo.Checked = False Then
            txtCodigoArticuloIncial.Text = ""
            txtArticuloInicial.Text = ""
            txtCodigoArticuloFinal.Text = ""
            txtArticuloFinal.Text = ""
        End If
    End Sub
    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Close()
    End Sub

    ''' <summary>
    ''' Builds the WHERE clause from the enabled filters. The first condition gets " WHERE " and
    ''' each later one " AND ". For example, number range 10 to 20 plus item range A1 to A9 gives "
    ''' WHERE num_ingreso_egreso BETWEEN '10' AND '20' AND cod_articulo BETWEEN 'A1' AND 'A9'". It
    ''' returns an empty string when no filter applies.
    ''' </summary>
    Private Function f_strDonde() As String
        Dim strSQL As String = ""

        f_strDonde = ""

        ' A disabled item tab makes the function return no filter at all, including the movement
        ' filters.
        If tbpArticulo.Enabled = False Then
            Exit Function
        End If

        If tbpMovimiento IsNot Nothing Then
            If chkNumeroMovimiento.Checked Then
                If strSQL <> "" Then
                    strSQL &= " AND "
                Else
                    strSQL &= " WHERE "
                End If

                strSQL &= "num_ingreso_egreso BETWEEN '" & txtNumeroMovimientoInicial.Text.Replace("'", "''") & "' AND '" & txtNumeroMovimientoFinal.Text.Replace("'", "''") & "'"
            End If

            If chkFechaMovimiento.Checked Then
                If strSQL <> "" Then
                    strSQL &= " AND "
                Else
                    strSQL &= " WHERE "
                End If

                ' Dates are sent as yyyyMMdd text to match fec_movimiento in a BETWEEN comparison.
                strSQL &= "fec_movimiento BETWEEN '" & Format(CDate(mskFechaInicial.Text), "yyyyMMdd") &
                         "' AND '" & Format(CDate(mskFechaFinal.Text), "yyyyMMdd") & "' "
            End If
        End If

        If tbpArticulo IsNot Nothing Then
            If chkArticulo.Checked Then
                If strSQL <> "" Then
                    strSQL &= " AND "
                Else
                    strSQL &= " WHERE "
                End If

                strSQL &= "cod_articulo BETWEEN '" & txtCodigoArticuloIncial.Text.Replace("'", "''") & "' AND '" & txtCodigoArticuloFinal.Text.Replace("'", "''") & "'"
            End If
        End If

        ' The zero-balance box is enabled only for the stock-on-hand report. Leaving it unchecked
        ' there adds can_articulo <> 0, which drops items with no stock; the other reports never
        ' get this condition.
        If chkSaldoCero.Checked = False And chkSaldoCero.Enabled Then
            If strSQL <> "" Then
                strSQL &= " AND "
            Else
                strSQL &= " WHERE "
            End If
            strSQL &= "can_articulo <> 0"
        End If
        f_strDonde = strSQL
    End Function
    Private Sub btnImprimir_Click(sender As Object, e As EventArgs) Handles btnImprimir.Click
        ' A user without select permission on EXISTENCIAS gets the form closed instead of a
        ' report.
        If SqlS.f_Permiso("Seleccionar", mdlVariable.EXISTENCIAS, g_strConexion).PermisoSelect = False Then
            Close()
            Exit Sub
        End If

        Dim numeroMovimiento As String = "Todos"
        Dim fecha As String = "Todas"

        If f_blnDatosCorrectos() = False Then
            Exit Sub
        End If


        If chkArticulo.Checked Then numeroMovimiento = "Desde: " & txtCodigoArticuloIncial.Text & " - Hasta: " & txtCodigoArticuloFinal.Text
        If chkFechaMovimiento.Checked Then fecha = "Desde: " & mskFechaInicial.Text & " - Hasta: " & mskFechaFinal.Text

        ' Exactly one radio is expected to be checked. Kardex reads view_alm_kardex, and the other
        ' three read view_alm_articulo with different .rpt files. f_strDonde is evaluated only
        ' after validation has passed.
        If rbtTarjetaKardex.Checked = True Then
            ImprimirReporte("view_alm_kardex", "Tarjeta_Kardex.rpt", mdlVariable.EXISTENCIAS, "Tarjeta de Krdex", numeroMovimiento, fecha, f_strDonde, True)
        ElseIf rbtExistencias.Checked = True Then
            ImprimirReporte("view_alm_articulo", "Existencia_Consumo.rpt", mdlVariable.EXISTENCIAS, "Existencias de Elementos", numeroMovimiento, fecha, f_strDonde, True)
        ElseIf rbtArticuloMaximo.Checked Then
            ImprimirReporte("view_alm_articulo", "Articulo_Tope_Maximo.rpt", mdlVariable.EXISTENCIAS, "Artículo Tope Máximo", numeroMovimiento, fecha, f_strDonde, True)
        ElseIf rbtArticuloMinimo.Checked Then
            ImprimirReporte("view_alm_articulo", "Articulo_Tope_Minimo.rpt", mdlVariable.EXISTENCIAS, "Artículo Tope Mínimo", numeroMovimiento, fecha, f_strDonde, True)
        End If
    End Sub

    ''' <summary>
    ''' Leaving the code box refreshes the matching name box, which is what item validation later
    ''' checks.
    ''' </summary>
    Private Sub txtCodigoArticuloIncial_Leave(sender As Object, e As EventArgs) Handles txtCodigoArticuloIncial.Leave
        BuscarArticulo(txtCodigoArticuloIncial.Text, txtArticuloInicial)
    End Sub

    ''' <summary>
    ''' After the item picker returns, the name is looked up again from whatever the code box now
    ''' contains.
    ''' </summary>
    Private Sub btnSeleccionarArticuloInicial_Click(sender As Object, e As EventArgs) Handles btnSeleccionarArticuloInicial.Click
        SeleccionarArticulo(txtCodigoArticuloIncial.Text)

        BuscarArticulo(txtCodigoArticuloIncial.Text, txtArticuloInicial)
    End Sub

    Private Sub txtCodigoArticuloFinal_Leave(sender As Object, e As EventArgs) Handles txtCodigoArticuloFinal.Leave
        BuscarArticulo(txtCodigoArticuloFinal.Text, txtArticuloFinal)
    End Sub

    Private Sub btnSeleccionarArticuloFinal_Click(sender As Object, e As EventArgs) Handles btnSeleccionarArticuloFinal.Click
        SeleccionarArticulo(txtCodigoArticuloFinal.Text)

        BuscarArticulo(txtCodigoArticuloFinal.Text, txtArticuloFinal)
    End Sub
End Class
