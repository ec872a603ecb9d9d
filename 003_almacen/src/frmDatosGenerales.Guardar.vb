' Stores the warehouse's general settings and looks up accounting account names for the settings
' form. Saving writes every combo and text box value into alm_configuracion in one UPDATE under
' the transaction held in g_Transaccion. btnAceptar_Click asks for confirmation, calls the save,
' and on error hands the transaction to SqlS.DeshacerTransaccion. Each first-set account code box
' clears its name and queries Contabilidad for g_intAñoProcesar whenever its text changes. The
' account buttons open frmPlanContableSeleccionar with a tag, a nature and the current code.
Imports SySObjects.SqlEnlace
Imports System.Data.SqlClient
Imports System.Data
Imports SySObjects.SqlTools
Imports SySObjects.SqlConexion

Partial Public Class frmDatosGenerales
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Doubles each single quote so free text can sit inside a single-quoted SQL literal; for
    ''' example 12'A becomes 12''A and is stored as 12'A. Every text box value and every looked-up
    ''' code in the string-built queries passes through it, but the combo values from pg.ItemData do
    ''' not.
    ''' </summary>
    Private Function SqlTexto(ByVal valor As String) As String
        Return Replace(valor, "'", "''")
    End Function

    ''' <summary>
    ''' Writes the whole configuration in one statement. The thirty-six tercero and cargo codes come
    ''' from pg.ItemData of each combo, and the numbering and account fields come from the text
    ''' boxes. The UPDATE has no WHERE clause, so every row of alm_configuracion receives the same
    ''' values.
    ''' </summary>
    Private Sub GuardarDatosGenerales()
        ' The transaction is kept in g_Transaccion rather than a local so that the handler in
        ' btnAceptar_Click can reach it to undo the work.
        g_Transaccion = cn.BeginTransaction
        SqlS.f_intSQL("UPDATE alm_configuracion SET cod_tercero_certifica_orden_compra ='" + pg.ItemData(Me.cboTerceroCertificaOrdenCompra) + "', cod_tercero_prepara_orden_compra ='" + pg.ItemData(Me.cboTerceroPreparaOrdenCompra) + "', cod_tercero_elabora_orden_compra ='" + pg.ItemData(Me.cboTerceroElaboraOrdenCompra) + "', cod_tercero_certifica_orden_ingreso ='" + pg.ItemData(Me.cboTerceroCertificaOrdenIngreso) + "',cod_tercero_prepara_orden_ingreso='" + pg.ItemData(Me.cboTerceroPreparaOrdenIngreso) + "',cod_tercero_elabora_orden_ingreso='" + pg.ItemData(Me.cboTerceroElaboraOrdenIngreso) + "',cod_tercero_certifica_orden_egreso='" + pg.ItemData(Me.cboTerceroCertificaOrdenEgreso) + "',cod_tercero_prepara_orden_egreso='" + pg.ItemData(Me.cboTerceroPreparaOrdenEgreso) + "', cod_tercero_elabora_orden_egreso='" + pg.ItemData(Me.cboTerceroElaboraOrdenEgreso) + "', cod_tercero_certifica_cotizacion='" + pg.ItemData(Me.cboTerceroCertificaCotizacion) + "',cod_tercero_prepara_cotizacion='" + pg.ItemData(Me.cboTerceroPreparaCotizacion) + "', cod_tercero_elabora_cotizacion='" + pg.ItemData(Me.cboTerceroElaboraCotizacion) + "', cod_tercero_certifica_remision='" + pg.ItemData(Me.cboTerceroCertificaRemision) + "',cod_tercero_prepara_remision='" + pg.ItemData(Me.cboTerceroPreparaRemision) + "', cod_tercero_elabora_remision='" + pg.ItemData(Me.cboTerceroElaboraRemision) + "', cod_tercero_certifica_factura='" + pg.ItemData(Me.cboTerceroCertificaFactura) + "',cod_tercero_prepara_factura='" + pg.ItemData(Me.cboTerceroPreparaFactura) + "', cod_tercero_elabora_factura='" + pg.ItemData(Me.cboTerceroElaboraFactura) + "', cod_cargo_certifica_orden_compra ='" + pg.ItemData(Me.cboCargoCertificaOrdenCompra) + "', cod_cargo_prepara_orden_compra ='" + pg.ItemData(Me.cboCargoPreparaOrdenCompra) + "', cod_cargo_elabora_orden_compra ='" + pg.ItemData(Me.cboCargoElaboraOrdenCompra) + "', cod_cargo_certifica_orden_ingreso ='" + pg.ItemData(Me.cboCargoCertificaOrdenIngreso) + "',cod_cargo_prepara_orden_ingreso='" + pg.ItemData(Me.cboCargoPreparaOrdenIngreso) + "',cod_cargo_elabora_orden_ingreso='" + pg.ItemData(Me.cboCargoElaboraOrdenIngreso) + "',cod_cargo_certifica_orden_egreso='" + pg.ItemData(Me.cboCargoCertificaOrdenEgreso) + "',cod_cargo_prepara_orden_egreso='" + pg.ItemData(Me.cboCargoPreparaOrdenEgreso) + "', cod_cargo_elabora_orden_egreso='" + pg.ItemData(Me.cboCargoElaboraOrdenEgreso) + "', cod_cargo_certifica_cotizacion='" + pg.ItemData(Me.cboCargoCertificaCotizacion) + "',cod_cargo_prepara_cotizacion='" + pg.ItemData(Me.cboCargoPreparaCotizacion) + "', cod_cargo_elabora_cotizacion='" + pg.ItemData(Me.cboCargoElaboraCotizacion) + "', cod_cargo_certifica_remision='" + pg.ItemData(Me.cboCargoCertificaRemision) + "',cod_cargo_prepara_remision='" + pg.ItemData(Me.cboCargoPreparaRemision) + "', cod_cargo_elabora_remision='" + pg.ItemData(Me.cboCargoElaboraRemision) + "', cod_cargo_certifica_factura='" + pg.ItemData(Me.cboCargoCertificaFactura) + "',cod_cargo_prepara_factura='" + pg.ItemData(Me.cboCargoPreparaFactura) + "', cod_cargo_elabora_factura='" + pg.ItemData(Me.cboCargoElaboraFactura) + "', num_ingreso='" + SqlTexto(Me.txtNumeroOrdenIngreso.Text) + "', num_egreso='" + SqlTexto(Me.txtNumeroOrdenEgreso.Text) + "', num_cotizacion='" + SqlTexto(Me.txtNumeroCotizacion.Text) + "', num_remision='" + SqlTexto(Me.txtNumeroRemision.Text) + "', num_factura='" + SqlTexto(Me.txtNumeroFactura.Text) + "', num_electronica='" + SqlTexto(Me.txtNumeroFacturae.Text) + "', num_notac='" + SqlTexto(Me.txtnumerocredito.Text) + "', num_notad='" + SqlTexto(Me.txtnumerodebito.Text) + "', num_soporte='" + SqlTexto(Me.txtnumerosoporte.Text) + "', num_nomina='" + SqlTexto(Me.txtnumeronomina.Text) + "', num_nominanota='" + SqlTexto(Me.txtnumeronominanotas.Text) + "', codigo_cuenta_debito='" + SqlTexto(Me.txtCodigoDebito.Text) + "', nombre_cuenta_debito='" + SqlTexto(Me.txtCuentaDebito.Text) + "', codigo_cuenta_credito='" + SqlTexto(Me.txtCodigoCredito.Text) + "', nombre_cuenta_credito='" + SqlTexto(Me.txtCuentaCredito.Text) + "', codigo_cuenta_iva='" + SqlTexto(Me.txtCodigoIVA.Text) + "', nombre_cuenta_iva='" + SqlTexto(Me.txtCuentaIVA.Text) + "', codigo_cuenta_ica='" + SqlTexto(Me.txtCodigoICA.Text) + "', nombre_cuenta_ica='" + SqlTexto(Me.txtCuentaICA.Text) + "', codigo_cuenta_debito1='" + SqlTexto(Me.txtCodigoDebito1.Text) + "', nombre_cuenta_debito1='" + SqlTexto(Me.txtCuentaDebito1.Text) + "', codigo_cuenta_credito1='" + SqlTexto(Me.txtCodigoCredito1.Text) + "', nombre_cuenta_credito1='" + SqlTexto(Me.txtCuentaCredito1.Text) + "', codigo_cuenta_iva1='" + SqlTexto(Me.txtCodigoIVA1.Text) + "', nombre_cuenta_iva1='" + SqlTexto(Me.txtCuentaIVA1.Text) + "', codigo_cuenta_ica1='" + SqlTexto(Me.txtCodigoICA1.Text) + "', nombre_cuenta_ica1='" + SqlTexto(Me.txtCuentaICA1.Text) + "', codigo_cuenta_costo='" + SqlTexto(Me.txtcodigocosto.Text) + "', nombre_cuenta_costo='" + SqlTexto(Me.txtcuentacosto.Text) + "', codigo_cuenta_descuento='" + SqlTexto(Me.txtcodigodescuentos.Text) + "', nombre_cuenta_descuento='" + SqlTexto(Me.txtcuentadescuentos.Text) + "', num_orden_compra='" + SqlTexto(Me.txtNumeroOrdenCompra.Text) + "'", cn, g_Transaccion)
        ' Commit and Close run only if the UPDATE returns normally. An error raised by it skips
        ' both and goes to the handler in btnAceptar_Click, so the form stays open with the user's
        ' edits.
        g_Transaccion.Commit()
        ' Closing raises FormClosed, whose handler disposes the form.
        Close()
    End Sub


    Private Sub frmDatosGenerales_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The form is disposed as soon as it closes, whether through Close after a save or by the
        ' user.
        Dispose()
    End Sub
    Private Sub frmDatosGenerales_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any error while assigning the button images is ignored, so the form still loads with the
        ' buttons left without icons.
        On Error Resume Next
        btnAceptar.Image = frmImg.img.Images("Ok")
        btnCancelar.Image = frmImg.img.Images("Prohibido")
        On Error GoTo 0
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        ' Answering No leaves without saving and without starting a transaction.
        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, My.Application.Info.ProductName) = MsgBoxResult.No Then

            Exit Sub
        End If
        ' Errors raised inside GuardarDatosGenerales, including those from the UPDATE, jump to
        ' Error_Renamed below.
        On Error GoTo Error_Renamed
        GuardarDatosGenerales()
' This label is reached both after a successful save and after an error. pg.f_blnError therefore
' decides whether SqlS.DeshacerTransaccion undoes the pending work in g_Transaccion.
Error_Renamed:
        Dim strError As String = ""
        If pg.f_blnError(strError) Then
            SqlS.DeshacerTransaccion(g_Transaccion)

        End If
    End Sub

    ''' <summary>
    ''' The order numbers are read only when saving, through SqlTexto in GuardarDatosGenerales.
    ''' </summary>
    Private Sub txtNumeroOrdenCompra_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNumeroOrdenCompra.TextChanged

    End Sub


    Private Sub txtNumeroOrdenEgreso_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNumeroOrdenEgreso.TextChanged

    End Sub

    Private Sub Cotizacion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cotizacion.Click

    End Sub

    Private Sub Egreso_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Egreso.Click

    End Sub

    Private Sub Ingreso_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ingreso.Click

    End Sub

    Private Sub cboTerceroCertificaOrdenEgreso_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTerceroCertificaOrdenEgreso.SelectedIndexChanged

    End Sub

    Private Sub Remision_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Remision.Click

    End Sub

    Private Sub Factura_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Factura.Click

    End Sub

    Private Sub txtNumeroFacturae_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNumeroFacturae.TextChanged

    End Sub

    ''' <summary>
    ''' Opens the default instance of the account selector modally. It passes a tag naming the debit
    ''' field, nature D, and the current debit code in m_strCodigo.
    ''' </summary>
    Private Sub btnSeleccionarCodigoDebito_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigoDebito.Click
        With frmPlanContableSeleccionar
            .g_strEnviar = "Codigo debito enlace ingreso1"
            .g_strNaturalezaCuenta = "D"
            .m_strCodigo = Me.txtCodigoDebito.Text
            .ShowDialog()
        End With
    End Sub

    ''' <summary>
    ''' Same pattern as the debit button, with nature C and the current credit code.
    ''' </summary>
    Private Sub btnSeleccionarCodigoCredito_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigoCredito.Click
        With frmPlanContableSeleccionar
            .g_strEnviar = "Codigo credito enlace ingreso1"
            .g_strNaturalezaCuenta = "C"
            .m_strCodigo = Me.txtCodigoCredito.Text
            .ShowDialog()
        End With
    End Sub

    Private Sub btnSeleccionarCodigoIVA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigoIVA.Click
        With frmPlanContableSeleccionar
            .g_strEnviar = "Codigo ingreso enlace iva1"
            ' The debit and credit buttons send one letter. This one sends a value naming both
            ' natures, C and D, joined by an Or on nat_cue, with its embedded quotes kept exactly
            ' as written.
            .g_strNaturalezaCuenta = "C' Or nat_cue='D"
            .m_strCodigo = Me.txtCodigoIVA.Text
            .ShowDialog()
        End With
    End Sub

    Private Sub btnSeleccionarCodigoICA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigoICA.Click
        With frmPlanContableSeleccionar
            .g_strEnviar = "Codigo ingreso enlace ica1"
            ' Same two-nature value as the IVA button, with the current ICA code.
            .g_strNaturalezaCuenta = "C' Or nat_cue='D"
            .m_strCodigo = Me.txtCodigoICA.Text
            .ShowDialog()
        End With
    End Sub

    ''' <summary>
    ''' The name is blanked first, so a lookup that finds nothing, refuses the account or fails
    ''' leaves it empty. An empty code skips the query entirely.
    ''' </summary>
    Private Sub txtCodigoDebito_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoDebito.TextChanged
        Me.txtCuentaDebito.Text = ""
        If Me.txtCodigoDebito.Text <> "" Then BuscarCodigoDebito()
    End Sub

    Private Sub txtCodigoCredito_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoCredito.TextChanged
        Me.txtCuentaCredito.Text = ""
        If Me.txtCodigoCredito.Text <> "" Then BuscarCodigoCredito()
    End Sub

    Private Sub txtCodigoIVA_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoIVA.TextChanged
        Me.txtCuentaIVA.Text = ""
        If Me.txtCodigoIVA.Text <> "" Then BuscarCodigoIVA()
    End Sub

    Private Sub txtCodigoICA_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoICA.TextChanged
        Me.txtCuentaICA.Text = ""
        If Me.txtCodigoICA.Text <> "" Then BuscarCodigoICA()
    End Sub


    ''' <summary>
    ''' Looks up the debit code among the traditional accounts of g_intAñoProcesar and shows the
    ''' matching account name in txtCuentaDebito.
    ''' </summary>
    Public Sub BuscarCodigoDebito()
        On Error GoTo Error_Renamed
        Dim dtbTabla As DataTable
        Dim intFilas As Short

        dtbTabla = SqlS.f_dtDataTable("SELECT * FROM Contabilidad WHERE cod_cue= '" & SqlTexto(Me.txtCodigoDebito.Text) & "' AND tradicional = 'S' and anno_con = " & g_intAñoProcesar & "", g_strConexion)
        ' When the code matches more than one row, only rows with aux_ter = 'S' are kept. For
        ' example, two matches with one auxiliary row yield that row's name. Two matches with no
        ' auxiliary row yield zero rows and an empty name.
        If dtbTabla.Rows.Count > 1 Then dtbTabla = SqlS.f_dtDataTable("SELECT * FROM Contabilidad WHERE cod_cue ='" & SqlTexto(Me.txtCodigoDebito.Text) & "' AND anno_con = " & g_intAñoProcesar & "  AND tradicional = 'S' and aux_ter = 'S'", g_strConexion)
        intFilas = dtbTabla.Rows.Count
        If intFilas = 0 Then
            Me.txtCuentaDebito.Text = ""
        Else
            ' An account with both Rec_Mov and Aux_Ter equal to N is refused: focus returns to the
            ' code box and the name stays blank from the TextChanged handler. Exit Sub skips
            ' Error_Renamed. VB's And does not short-circuit, so both columns are always read.
            If dtbTabla.Rows(0).Item("Rec_Mov") = "N" And dtbTabla.Rows(0).Item("Aux_Ter") = "N" Then
                Me.txtCodigoDebito.Focus()
                Exit Sub
            End If
            If g_strNormaniif = "S" Then
                If dtbTabla.Rows(0).Item("tradicional") = "S" Then
                End If
            End If
            ' If several auxiliary rows remain, the first one supplies the name.
            Me.txtCuentaDebito.Text = dtbTabla.Rows(0).Item("nom_cue")

        End If

' This label is reached on success as well, so pg.f_blnError is called after every lookup that
' does not exit early.
Error_Renamed:
        Dim strError As String = ""
        pg.f_blnError(strError)
    End Sub

    ''' <summary>
    ''' Applies the same rules as BuscarCodigoDebito to txtCodigoDebito1 and txtCuentaDebito1.
    ''' Nothing shown here blanks txtCuentaDebito1 beforehand, so when an account is refused the
    ''' previous name stays.
    ''' </summary>
    Public Sub BuscarCodigoDebito1()
        On Error GoTo Error_Renamed
        Dim dtbTabla As DataTable
        Dim intFilas As Short

        dtbTabla = SqlS.f_dtDataTable("SELECT * FROM Contabilidad WHERE cod_cue= '" & SqlTexto(Me.txtCodigoDebito1.Text) & "' AND tradicional = 'S' and anno_con = " & g_intAñoProcesar & "", g_strConexion)
        If dtbTabla.Rows.Count > 1 Then dtbTabla = SqlS.f_dtDataTable("SELECT * FROM Contabilidad WHERE cod_cue ='" & SqlTexto(Me.txtCodigoDebito1.Text) & "' AND anno_con = " & g_intAñoProcesar & "  AND tradicional = 'S' and aux_ter = 'S'", g_strConexion)
        intFilas = dtbTabla.Rows.Count
        ' Zero rows, either from no match or from several matches with none auxiliary, clear the
        ' second debit name.
        If intFilas = 0 Then
            Me.txtCuentaDebito1.Text = ""
        Else
            If dtbTabla.Rows(0).Item("Rec_Mov") = "N" And dtbTabla.Rows(0).Item("Aux_Ter") = "N" Then
                Me.txtCodigoDebito1.Focus()
                Exit Sub
            End If
            If g_strNormaniif = "S" Then
                If dtbTabla.Rows(0).Item("tradicional") = "S" Then
                End If
            End If
            Me.txtCuentaDebito1.Text = dtbTabla.Rows(0).Item("nom_cue")

        End If

Error_Renamed:
        Dim strError As String = ""
        pg.f_blnError(strError)
    End Sub

    ''' <summary>
    ''' Credit counterpart of BuscarCodigoDebito, with the same multi-row, refusal and error rules
    ''' applied to txtCodigoCredito and txtCuentaCredito.
    ''' </summary>
    Public Sub BuscarCodigoCredito()
        On Error GoTo Error_Renamed
        Dim dtbTabla As DataTable
        Dim intfilas As Short

        dtbTabla = SqlS.f_dtDataTable("SELECT * FROM Contabilidad WHERE cod_cue ='" & SqlTexto(Me.txtCodigoCredito.Text) & "' AND tradicional = 'S' and anno_con = " & g_intAñoProcesar & "", g_strConexion)
        If dtbTabla.Rows.Count > 1 Then dtbTabla = SqlS.f_dtDataTable("SELECT * FROM Contabilidad WHERE cod_cue = '" & SqlTexto(Me.txtCodigoCredito.Text) & "' AND anno_con = " & g_intAñoProcesar & " AND tradicional = 'S' and aux_ter='S'", g_strConexion)
        intfilas = dtbTabla.Rows.Count
        If intfilas = 0 Then
            Me.txtCuentaCredito.Text = ""
        Else
            ' A refused credit account leaves the name blank and sends focus back to
            ' txtCodigoCredito.
            If dtbTabla.Rows(0).Item("Rec_Mov") = "N" And dtbTabla.Rows(0).Item("Aux_Ter") = "N" Then
                Me.txtCodigoCredito.Focus()
                Exit Sub
            End If
            If g_strNormaniif = "S" Then
                If dtbTabla.Rows(0).Item("tradicional") = "S" Then
                End If
            End If
            Me.txtCuentaCredito.Text = dtbTabla.Rows(0).Item("nom_cue")

        End If

Error_Renamed:
        Dim strError As String = ""
        pg.f_blnError(strError)
    End Sub

    ''' <summary>
    ''' Applies the credit rules to txtCodigoCredito1 and txtCuentaCredito1. As with
    ''' BuscarCodigoDebito1, a refused account leaves whatever name was there before.
    ''' </summary>
    Public Sub BuscarCodigoCredito1()
        On Error GoTo Error_Renamed
        Dim dtbTabla As DataTable
        Dim intfilas As Short

        dtbTabla = SqlS.f_dtDataTable("SELECT * FROM Contabilidad WHERE cod_cue ='" & SqlTexto(Me.txtCodigoCredito1.Text) & "' AND tradicional = 'S' and anno_con = " & g_intAñoProcesar & "", g_strConexion)
        If dtbTabla.Rows.Count > 1 Then dtbTabla = SqlS.f_dtDataTable("SELECT * FROM Contabilidad WHERE cod_cue = '" & SqlTexto(Me.txtCodigoCredito1.Text) & "' AND anno_con = " & g_intAñoProcesar & " AND tradicional = 'S' and aux_ter='S'", g_strConexion)
        intfilas = dtbTabla.Rows.Count
        If intfilas = 0 Then
            Me.txtCuentaCredito1.Text = ""
        Else
            If dtbTabla.Rows(0).Item("Rec_Mov") = "N" And dtbTabla.Rows(0).Item("Aux_Ter") = "N" Then
                Me.txtCodigoCredito1.Focus()
                Exit Sub
            End If
            If g_strNormaniif = "S" Then
                If dtbTabla.Rows(0).Item("tradicional") = "S" Then
                End If
            End If
            Me.txtCuentaCredito1.Text = dtbTabla.Rows(0).Item("nom_cue")

        End If

Error_Renamed:
        Dim strError As String = ""
        pg.f_blnError(strError)
    End Sub


    ''' <summary>
    ''' Same rules as BuscarCodigoDebito, applied to txtCodigoIVA. The caller has already
    ''' blanked the name.
    ''' </summary>
    Public Sub BuscarCodigoIVA()
        On Error GoTo Error_Renamed
        Dim dtbTabla As DataTable

        ' The code reaches the server as @cod instead of going through SqlTexto. These two calls
        ' mirror the first and second queries of BuscarCodigoDebito.
        dtbTabla = f_dtCuentaTradicional(Me.txtCodigoIVA.Text, False)
        If dtbTabla.Rows.Count > 1 Then dtbTabla = f_dtCuentaTradicional(Me.txtCodigoIVA.Text, True)
        If dtbTabla.Rows.Count = 0 Then
            Me.txtCuentaIVA.Text = ""
        Else
            ' Same refusal rule as the other lookups: focus goes back to txtCodigoIVA and the
            ' handler call is skipped.
            If dtbTabla.Rows(0).Item("Rec_Mov") = "N" And dtbTabla.Rows(0).Item("Aux_Ter") = "N" Then
                Me.txtCodigoIVA.Focus()
                Exit Sub
            End If
            Me.txtCuentaIVA.Text = dtbTabla.Rows(0).Item("nom_cue")
        End If

' Errors from f_dtCuentaTradicional, such as a failed connection, land here because the helper has
' no handler of its own.
Error_Renamed:
        Dim strError As String = ""
        pg.f_blnError(strError)
    End Sub

    ''' <summary>
    ''' Traditional accounts of the year being processed with the given code; with
    ''' blnSoloAuxiliar only those with aux_ter = 'S'.
    ''' </summary>
    Private Function f_dtCuentaTradicional(ByVal strCodigo As String, ByVal blnSoloAuxiliar As Boolean) As DataTable
        ' Each call opens its own connection from g_strConexion through the adapter rather than
        ' using cn, so these reads run outside g_Transaccion.
        Dim dtbTabla As New DataTable
        ' IIf only chooses the extra filter text. Both forms keep tradicional = 'S' and the year
        ' filter.
        Using da As New SqlClient.SqlDataAdapter("SELECT * FROM Contabilidad WHERE cod_cue = @cod AND tradicional = 'S' AND anno_con = @anno" & IIf(blnSoloAuxiliar, " AND aux_ter = 'S'", ""), g_strConexion)
            ' The values travel as parameters, so quotes in the code need no doubling. @anno takes
            ' the type of g_intAñoProcesar.
            da.SelectCommand.Parameters.AddWithValue("@cod", strCodigo)
            da.SelectCommand.Parameters.AddWithValue("@anno", g_intAñoProcesar)
            ' Fill opens and closes the connection itself; the Using block then disposes the
            ' adapter, and the filled table is returned to the caller.
            da.Fill(dtbTabla)
        End Using
        Return dtbTabla
    End Function

    ''' <summary>
    ''' ICA counterpart of BuscarCodigoDebito on txtCodigoICA and txtCuentaICA. It still builds its
    ''' queries as strings through SqlTexto, while applying the same row rules as BuscarCodigoIVA.
    ''' </summary>
    Public Sub BuscarCodigoICA()
        On Error GoTo Error_Renamed
        Dim dtbTabla As DataTable
        Dim intfilas As Short

        dtbTabla = SqlS.f_dtDataTable("SELECT * FROM Contabilidad WHERE cod_cue ='" & SqlTexto(Me.txtCodigoICA.Text) & "' AND tradicional='S' and anno_con = " & g_intAñoProcesar & "", g_strConexion)
        ' A second query runs only when the code matches more than one traditional account, and it
        ' keeps only the auxiliary rows.
        If dtbTabla.Rows.Count > 1 Then dtbTabla = SqlS.f_dtDataTable("SELECT * FROM Contabilidad WHERE cod_cue = '" & SqlTexto(Me.txtCodigoICA.Text) & "' AND anno_con = " & g_intAñoProcesar & " AND tradicional='S' and aux_ter='S'", g_strConexion)
        intfilas = dtbTabla.Rows.Count
        If intfilas = 0 Then
            Me.txtCuentaICA.Text = ""
        Else

            If dtbTabla.Rows(0).Item("Rec_Mov") = "N" And dtbTabla.Rows(0).Item("Aux_Ter") = "N" Then
                Me.txtCodigoICA.Focus()
                Exit Sub
            End If
            If g_strNormaniif = "S" Then
                If dtbTabla.Rows(0).Item("tradicional") = "S" Then
                End If
            End If
            Me.txtCuentaICA.Text = dtbTabla.Rows(0).Item("nom_cue")
        End If

' Reached after a successful lookup or an error; an early Exit Sub on a refused account skips it.
Error_Renamed:
        Dim strError As String = ""
        pg.f_blnError(strError)
    End Sub

End Class
