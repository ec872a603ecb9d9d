''' <summary>
''' Lets the user move one detail line of an accounting voucher to a different account. The
''' constructor fills the voucher-type combo. Leaving the number box, or picking a voucher, runs
''' Buscar_Comprobante, which loads the voucher's lines into the grid and sets the description and
''' the date label. Leaving the new-account box runs Buscar_Cuenta, which fills in the account name
''' and its NIIF code. Accept checks the inputs, then updates the grid's current row in the database
''' inside a transaction and reloads the voucher.
''' </summary>
Public Class frmCambiarCuentaComprobante

    Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        With cboComprobante
            ' The combo lists the voucher types of the working year, leaving out 'CCR'. Each item
            ' shows code and name joined by ' -- ' and carries Cod_tmc as its item data, which the
            ' search and selector calls read back.
            Call LlenarObjeto("CON_TIPO_MOVIMIENTO", "cod_tmc + ' -- '+ nom_tmc as comprobante", "Cod_tmc", "Cod_Tmc <> 'CCR' and anno = " & g_intAñoTrabajo & " ", "Cod_tmc", cboComprobante, g_strConexion, 0)
        End With

    End Sub

    ''' <summary>
    ''' The grid, description and status are cleared and grp2 is disabled before any query. A blank
    ''' number or an unknown voucher therefore leaves no stale lines, and grp2 stays disabled. The
    ''' date label is not cleared here.
    ''' </summary>
    Private Sub Buscar_Comprobante()

        grp2.Enabled = False

        If dgvMovimientos.RowCount > 0 Then
            dgvMovimientos.RowCount = 0
        End If

        txtDescripcion.Text = String.Empty
        stbTotal.Text = String.Empty

        If txtNumero.TextLength = 0 Then
            Exit Sub
        End If


        Dim strCommand As String

        ' The voucher-type code comes from the combo's item data. Single quotes typed in the
        ' number are doubled before it is placed in the query text.
        strCommand = "SELECT ide_det,cod_cue, nom_cue, cod_cue_niif, nom_cue_niif, des_enc,deb_det,cre_det, fec_enc FROM view_con_encabezado_detalle WHERE cod_tmc ='" & pg.ItemData(cboComprobante, cboComprobante.SelectedIndex) & "' AND num_enc ='" & Replace(txtNumero.Text, "'", "''") & "'ORDER BY cod_cue"

        Dim dtb_aux As DataTable

        dtb_aux = SqlS.f_dtDataTable(strCommand, g_strConexion)

        Dim intCont As Integer

        ' With no rows, txtDescripcion stays empty, so f_blnDatosCorrectos refuses to save.
        If dtb_aux.Rows.Count = 0 Then
            Exit Sub
        End If

        Call ActivaPGB(pgb, dtb_aux.Rows.Count)

        stbTotal.Text = "Cargando Datos Comprobante..."
        Application.DoEvents()

        ' The description and date are read only from the first row. The date label later supplies
        ' the year for the NIIF lookup and the account selectors.
        txtDescripcion.Text = dtb_aux.Rows(0)("des_enc")
        lblFecha.Text = dtb_aux.Rows(0)("fec_enc")

        For intCont = 0 To dtb_aux.Rows.Count - 1
            dgvMovimientos.Rows.Add()

            ' Rows.Add appends at the end, so the row just added is always the last one.
            With dgvMovimientos.Rows(dgvMovimientos.RowCount - 1)
                .Cells("ide_det").Value = dtb_aux.Rows(intCont)("ide_det")
                .Cells("cod_cue").Value = dtb_aux.Rows(intCont)("cod_cue")
                .Cells("nom_cue").Value = dtb_aux.Rows(intCont)("nom_cue")
                .Cells("cod_cue_niif").Value = dtb_aux.Rows(intCont)("cod_cue_niif")
                .Cells("nom_cue_niif").Value = dtb_aux.Rows(intCont)("nom_cue_niif")
                .Cells("deb_det").Value = dtb_aux.Rows(intCont)("deb_det")
                .Cells("cre_det").Value = dtb_aux.Rows(intCont)("cre_det")

            End With
            ' The bar's value follows the row index, so with 5 rows its last value is 4.
            pgb.Value = intCont

        Next

        pgb.Visible = False

        grp2.Enabled = True

        ' The count reported is the number of grid rows, which is the number of detail lines
        ' loaded.
        stbTotal.Text = "Se encontraron " & dgvMovimientos.RowCount & " comprobantes"

    End Sub

    ''' <summary>
    ''' Two lookups restricted to the working year and tradicional='S': first with aux_ter='S', and
    ''' only if that finds nothing, with rec_mov='S'. The first match fills the name, NIIF code and
    ''' NIIF name. If neither matches, txtCuenta stays empty, which blocks saving, but
    ''' txtCuentaNuevaniif keeps whatever it already held.
    ''' </summary>
    Private Sub Buscar_Cuenta()

        txtCuenta.Text = ""
        txtCuentaniif.Text = ""
        If txtCuentaNueva.TextLength = 0 Then
            Exit Sub
        End If

        Dim dtb_aux As DataTable
        Dim strCommand As String

        strCommand = "SELECT * FROM contabilidad WHERE cod_cue ='" & Replace(txtCuentaNueva.Text, "'", "''") & "' AND anno_con ='" & g_intAñoTrabajo & "' AND tradicional='S' and aux_ter ='S' "

        dtb_aux = SqlS.f_dtDataTable(strCommand, g_strConexion)

        If dtb_aux.Rows.Count > 0 Then

            txtCuenta.Text = dtb_aux.Rows(0)("nom_cue")
            txtCuentaNuevaniif.Text = dtb_aux.Rows(0)("cod_cue_niif")
            txtCuentaniif.Text = dtb_aux.Rows(0)("nom_cue_niif")
        Else

            strCommand = "SELECT * FROM contabilidad WHERE cod_cue ='" & Replace(txtCuentaNueva.Text, "'", "''") & "' AND anno_con ='" & g_intAñoTrabajo & "' AND tradicional='S' and rec_mov ='S' "
            dtb_aux = SqlS.f_dtDataTable(strCommand, g_strConexion)

            If dtb_aux.Rows.Count > 0 Then

                txtCuenta.Text = dtb_aux.Rows(0)("nom_cue")
                txtCuentaNuevaniif.Text = dtb_aux.Rows(0)("cod_cue_niif")
                txtCuentaniif.Text = dtb_aux.Rows(0)("nom_cue_niif")

            End If

        End If

    End Sub


    ''' <summary>
    ''' Same two-step fallback as Buscar_Cuenta, but by NIIF code and without the tradicional
    ''' filter. The year comes from the loaded voucher's date, not the working year. Only the NIIF
    ''' name is refreshed.
    ''' </summary>
    Private Sub Buscar_Cuentaniif()

        txtCuentaniif.Text = ""
        If txtCuentaNuevaniif.TextLength = 0 Then
            Exit Sub
        End If


        Dim dtb_aux As DataTable
        Dim strCommand As String

        strCommand = "SELECT * FROM contabilidad WHERE cod_cue_niif ='" & Replace(txtCuentaNuevaniif.Text, "'", "''") & "' AND anno_con ='" & Year(lblFecha.Text) & "' AND aux_ter ='S' "
        dtb_aux = SqlS.f_dtDataTable(strCommand, g_strConexion)

        If dtb_aux.Rows.Count > 0 Then

            txtCuentaniif.Text = dtb_aux.Rows(0)("nom_cue_niif")
        Else

            strCommand = "SELECT * FROM contabilidad WHERE cod_cue_niif ='" & Replace(txtCuentaNuevaniif.Text, "'", "''") & "' AND anno_con ='" & Year(lblFecha.Text) & "' AND rec_mov ='S'"
            dtb_aux = SqlS.f_dtDataTable(strCommand, g_strConexion)

            If dtb_aux.Rows.Count > 0 Then

                txtCuentaniif.Text = dtb_aux.Rows(0)("nom_cue_niif")

            End If

        End If

    End Sub


    ''' <summary>
    ''' The function's result stays False unless both checks pass. An empty description means no
    ''' voucher is loaded, and an empty account name means the last account lookup found nothing.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean

        If txtDescripcion.Text = "" Then
            MsgBox("Digite un año de comprobante que exista.", MsgBoxStyle.Information, g_strApp)
            txtNumero.Focus()
            Exit Function
        End If

        If txtCuenta.Text = "" Then
            MsgBox("Digite una cuenta que exista.", MsgBoxStyle.Information, g_strApp)
            txtCuentaNueva.Focus()
            Exit Function
        End If

        f_blnDatosCorrectos = True

    End Function

    Private Sub frmCambiarCuentaComprobante_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

        Me.Dispose()

    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click

        Me.Close()

    End Sub

    Private Sub txtNumero_Leave(sender As Object, e As EventArgs) Handles txtNumero.Leave

        Call Buscar_Comprobante()

    End Sub

    Private Sub txtCuentaNueva_Leave(sender As Object, e As EventArgs) Handles txtCuentaNueva.Leave

        Call Buscar_Cuenta()

    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click

        ' Any runtime error jumps to L0, which may roll back the open transaction.
        On Error GoTo L0

        If f_blnDatosCorrectos = False Then
            Exit Sub
        End If

        If MsgBox("Desea guardar los datos realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp) = MsgBoxResult.No Then
            Exit Sub
        End If

        Dim STR_CMD As String

        With dgvMovimientos
            ' Only the grid's current row is changed, matched by its ide_det. The account names
            ' are stored on the detail row together with the codes.
            STR_CMD = "UPDATE con_detalle_movimiento SET cod_cue ='" & Replace(txtCuentaNueva.Text, "'", "''") & "', nom_cue ='" & Replace(txtCuenta.Text, "'", "''") & "', cod_cue_niif ='" & Replace(txtCuentaNuevaniif.Text, "'", "''") & "', nom_cue_niif ='" & Replace(txtCuentaniif.Text, "'", "''") & "' WHERE ide_det ='" & .Rows(.CurrentRow.Index).Cells("ide_det").Value & "'"
        End With

        ' The transaction is held in the shared g_Tran so the handler at L0 can roll it back.
        g_Tran = cn.BeginTransaction

        Call f_intSQL(STR_CMD, cn, g_Tran)

        g_Tran.Commit()
        ' The inputs are cleared before reloading, so the grid shows the new account and the next
        ' change starts blank.
        txtCuentaNueva.Text = String.Empty
        txtCuenta.Text = String.Empty
        txtCuentaNuevaniif.Text = String.Empty
        txtCuentaniif.Text = String.Empty
        Call Buscar_Comprobante()

        Exit Sub

L0:
        Dim strMensaje As String = ""

        ' The rollback happens only when pg.f_blnError returns True.
        If pg.f_blnError(strMensaje) Then
            SqlS.DeshacerTransaccion(g_Tran)
            Exit Sub
        End If

    End Sub

    Private Sub btnSeleccionarCuentaCambio_Click(sender As Object, e As EventArgs) Handles btnSeleccionarCuentaCambio.Click

        Call SelecccionarComprobanteCambiarCuentaComprobante(txtNumero, pg.ItemData(cboComprobante, cboComprobante.SelectedIndex))
        ' The Leave handler is called directly so the voucher reloads without the box losing
        ' focus.
        txtNumero_Leave(Nothing, Nothing)

    End Sub

    Private Sub btnSeleccionarCuentaCambioNueva_Click(sender As Object, e As EventArgs) Handles btnSeleccionarCuentaCambioNueva.Click

        Call SelecccionarCambiarCuentaComprobante(txtCuentaNueva, lblFecha.Text)
        txtCuentaNueva_Leave(Nothing, Nothing)

    End Sub

    Private Sub frmCambiarCuentaComprobante_Load(sender As Object, e As EventArgs) Handles Me.Load

        On Error Resume Next
        ' When g_strnormaniif is "N", NIIF codes cannot be typed or picked. They are then only
        ' filled by Buscar_Cuenta.
        If g_strnormaniif = "N" Then
            txtCuentaNuevaniif.Enabled = False
            btnSeleccionarCuentaCambioNuevaniif.Enabled = False
        End If
        btnAceptar.Image = My.Resources.Resources.guardar16
        btnCancelar.Image = My.Resources.Resources.prohibido16
        On Error GoTo 0
    End Sub

    Private Sub txtCuentaNueva_TextChanged(sender As Object, e As EventArgs) Handles txtCuentaNueva.TextChanged
    End Sub

    Private Sub txtCuentaNuevaniif_Leave(sender As Object, e As EventArgs) Handles txtCuentaNuevaniif.Leave
        Call Buscar_Cuentaniif()
    End Sub

    Private Sub txtCuentaNuevaniif_TextChanged(sender As Object, e As EventArgs) Handles txtCuentaNuevaniif.TextChanged
    End Sub

    Private Sub btnSeleccionarCuentaCambioNuevaniif_Click(sender As Object, e As EventArgs) Handles btnSeleccionarCuentaCambioNuevaniif.Click
        ' rbtsi on the default instance of frmSeleccionarCuentaCambiar is checked before the
        ' shared selector opens for the NIIF box, then the NIIF name is looked up.
        frmSeleccionarCuentaCambiar.rbtsi.Checked = True
        Call SelecccionarCambiarCuentaComprobante(txtCuentaNuevaniif, lblFecha.Text)
        txtCuentaNuevaniif_Leave(Nothing, Nothing)
    End Sub
End Class
