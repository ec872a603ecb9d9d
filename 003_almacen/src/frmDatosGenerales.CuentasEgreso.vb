' Links the issue tab's account code boxes to the chart of accounts. Each picker button opens
' frmPlanContableSeleccionar with a case string, a nature filter and the box's current code. Any
' change to a code box runs a lookup that fills the paired name box. The debit and credit boxes
' use BuscarCodigoDebito1 and BuscarCodigoCredito1, while the IVA, ICA, cost and discount boxes
' share BuscarNombreCuenta, which queries through f_dtCuentaTradicional.
Partial Class frmDatosGenerales

    ' Account pickers of the issue tab: each sends the chosen code to the box frmPlanContableSeleccionar writes
    ' for its case.
    Private Sub SeleccionarCuenta(ByVal strEnviar As String, ByVal strNaturaleza As String, ByVal txtCodigo As TextBox)
        ' All three values are set before ShowDialog so they are in place when the modal dialog
        ' opens.
        With frmPlanContableSeleccionar
            .g_strEnviar = strEnviar
            .g_strNaturalezaCuenta = strNaturaleza
            .m_strCodigo = txtCodigo.Text
            .ShowDialog()
        End With
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        SeleccionarCuenta("Codigo debito enlace egreso1", "D", txtCodigoDebito1)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        SeleccionarCuenta("Codigo credito enlace egreso1", "C", txtCodigoCredito1)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' This single value carries both natures, C and D, and its embedded quotes must stay
        ' exactly as written.
        SeleccionarCuenta("Codigo egreso enlace iva1", "C' Or nat_cue='D", txtCodigoIVA1)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        SeleccionarCuenta("Codigo egreso enlace ica1", "C' Or nat_cue='D", txtCodigoICA1)
    End Sub

    Private Sub btnSeleccionarCodigocosto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigocosto.Click
        SeleccionarCuenta("Codigo egreso enlace costo1", "D", txtcodigocosto)
    End Sub

    Private Sub btnSeleccionarCodigodescuentos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigodescuentos.Click
        SeleccionarCuenta("Codigo egreso enlace descuento1", "C' Or nat_cue='D", txtcodigodescuentos)
    End Sub

    Private Sub txtCodigoDebito1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoDebito1.TextChanged
        ' The name is blanked first so an unknown or refused code never keeps the previous name
        ' beside it, and an empty code stops here.
        Me.txtCuentaDebito1.Text = ""
        If Me.txtCodigoDebito1.Text <> "" Then BuscarCodigoDebito1()
    End Sub

    Private Sub txtCodigoCredito1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoCredito1.TextChanged
        Me.txtCuentaCredito1.Text = ""
        If Me.txtCodigoCredito1.Text <> "" Then BuscarCodigoCredito1()
    End Sub

    Private Sub txtCodigoIVA1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoIVA1.TextChanged
        ' No empty check is needed here, because BuscarNombreCuenta blanks the name and returns on
        ' an empty code itself.
        BuscarNombreCuenta(txtCodigoIVA1, txtCuentaIVA1)
    End Sub

    Private Sub txtCodigoICA1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoICA1.TextChanged
        BuscarNombreCuenta(txtCodigoICA1, txtCuentaICA1)
    End Sub

    Private Sub txtcodigocosto_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcodigocosto.TextChanged
        BuscarNombreCuenta(txtcodigocosto, txtcuentacosto)
    End Sub

    Private Sub txtcodigodescuentos_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcodigodescuentos.TextChanged
        BuscarNombreCuenta(txtcodigodescuentos, txtcuentadescuentos)
    End Sub

    ''' <summary>
    ''' Same rules as BuscarCodigoDebito for any code box of the issue tab: the name of the traditional account of
    ''' the year, or blank when the code is not found or takes no movements.
    ''' </summary>
    Private Sub BuscarNombreCuenta(ByVal txtCodigo As TextBox, ByVal txtCuenta As TextBox)
        On Error GoTo Error_Renamed
        Dim dtbTabla As DataTable
        txtCuenta.Text = ""
        If txtCodigo.Text = "" Then Exit Sub
        dtbTabla = f_dtCuentaTradicional(txtCodigo.Text, False)
        ' When the code matches more than one row, only rows with aux_ter = 'S' are kept. For
        ' example, two matches with one such row leave that row, and two with none leave the name
        ' blank.
        If dtbTabla.Rows.Count > 1 Then dtbTabla = f_dtCuentaTradicional(txtCodigo.Text, True)
        If dtbTabla.Rows.Count > 0 Then
            ' An account with both flags at N is refused, and since the name was blanked above it
            ' stays blank. This Exit Sub also skips f_blnError.
            If dtbTabla.Rows(0).Item("Rec_Mov") = "N" And dtbTabla.Rows(0).Item("Aux_Ter") = "N" Then Exit Sub
            txtCuenta.Text = dtbTabla.Rows(0).Item("nom_cue")
        End If

' The label is also reached after a normal lookup, so f_blnError runs either way.
Error_Renamed:
        Dim strError As String = ""
        pg.f_blnError(strError)
    End Sub
End Class
