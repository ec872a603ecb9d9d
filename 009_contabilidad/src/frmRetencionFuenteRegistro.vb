' A Windows form that records a withholding code for the current year and saves it as a row in
' CON_RETENCION. It checks the traditional and NIIF ledger accounts the user types against
' CONTABILIDAD. Each edit of an account box runs a lookup that fills the account name and turns
' the save button on or off. Saving validates the data first, then writes inside a transaction on
' the shared connection cn, refreshes frmRetencionFuente and either closes or clears the boxes.
' The global g_blnEditando is read at validation and at save time to choose between insert and
' update.
Imports System.Data.SqlClient

''' <summary>
''' Registro de los tipos de retencion
''' </summary>
''' <remarks></remarks>
Public Class frmRetencionFuenteRegistro
    Dim strCodigoContableInteres As String

    Public Sub New()
        ' Llamada necesaria para el Diseñador.
        InitializeComponent()
        ' The percentage and limit boxes start from the value f_Val returns for zero, not blank.
        txtPApl.Text = f_Val(0)
        txtLim.Text = f_Val(0)
        txtPBas.Text = f_Val(0)
        ' Agregue cualquier otra inicialización después de la llamada a InitializeComponent().

    End Sub

    Private Sub frmRetencionFuenteRegistro_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The form is disposed as soon as it closes, so each use needs a new instance.
        Me.Dispose()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Function f_strSQL(ByVal strValor As String) As String
        ' Doubles every single quote so the value stays one SQL string literal, e.g. CTA'1 becomes
        ' CTA''1.
        Return Replace(strValor, "'", "''")
    End Function

    ''' <summary>
    ''' Runs on every change to txtCue. It finds the account for the current year among rows flagged
    ''' tradicional = 'S' and shows its name. If that account is also flagged niif, it copies the
    ''' code and NIIF name into the NIIF boxes.
    ''' </summary>
    Private Sub BuscarCuenta()
        Try
            Dim dt As DataTable 'Informacion del grupo dado
            Dim strSQL As String = Nothing
            Dim strTabla As String
            Dim strCampo As String
            Dim strCriterio As String

            txtNom.Text = String.Empty
            ' Save is switched back on at the start, so a lookup that failed earlier does not keep
            ' it off after the code is edited or emptied.
            If Not btnGuardar.Enabled Then
                btnGuardar.Enabled = True
            End If
            If txtCue.TextLength = 0 Then
                Exit Sub
            End If
            strSQL = "SELECT ANNO_CON, COD_CUE, NOM_CUE, NOM_CUE_NIIF, niif, tradicional FROM CONTABILIDAD WHERE COD_CUE='" & f_strSQL(txtCue.Text) & "' AND tradicional = 'S' AND ANNO_CON=" & Year(Now()) & ";"
            dt = f_dtDataTable(strSQL, g_strConexion)
            ' An unknown code for this year keeps save disabled until a valid account is typed.
            If dt.Rows.Count = 0 Then
                btnGuardar.Enabled = False
                Exit Sub
            End If
            txtNom.Text = dt.Rows(0)("nom_cue")
            If dt.Rows(0)("niif") = "S" Then
                ' Setting txtcueniif fires txtcueniif_TextChanged and so BuscarCuentaniif, which
                ' can disable save again if its own lookup finds nothing.
                txtcueniif.Text = dt.Rows(0)("cod_cue")
                txtnomniif.Text = dt.Rows(0)("nom_CUE_NIIF")
            End If


            strTabla = "CON_RETENCION"
            strCampo = "cod_cue"
            strCriterio = "COD_ret='" & f_strSQL(txtCod.Text) & "' AND ANNO_RET='" & CStr(Year(Now())) & "';"
            ' The check runs only when the typed account differs from the one already stored for
            ' this withholding code and year. It then looks for any other row this year that uses
            ' the account; when one is found, focus moves to txtNom and save stays enabled.
            If txtCue.Text <> f_strCampo(strTabla, strCampo, strCriterio, g_strConexion) Then
                If f_blnEncontrado("CON_RETENCION", "ANNO_RET='" & Year(Now()) & "' AND cod_cue='" & f_strSQL(txtCue.Text) & "'", "cod_cue", cn, Nothing) Then
                    txtNom.Focus()
                    btnGuardar.Enabled = True
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            ' Any error goes to f_blnError and the lookup stops, leaving the name blank.
            f_blnError()
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as BuscarCuenta, but for the NIIF account. It requires niif = 'S', fills only the
    ''' NIIF name and compares against cod_cue_niif.
    ''' </summary>
    Private Sub BuscarCuentaniif()
        Try
            Dim dt As DataTable 'Informacion del grupo dado
            Dim strSQL As String = Nothing
            Dim strTabla As String
            Dim strCampo As String
            Dim strCriterio As String

            txtnomniif.Text = String.Empty
            If Not btnGuardar.Enabled Then
                btnGuardar.Enabled = True
            End If
            If txtcueniif.TextLength = 0 Then
                Exit Sub
            End If
            strSQL = "SELECT ANNO_CON, COD_CUE, NOM_CUE_NIIF FROM CONTABILIDAD WHERE COD_CUE='" & f_strSQL(txtcueniif.Text) & "' AND niif = 'S' AND ANNO_CON=" & Year(Now()) & ";"
            dt = f_dtDataTable(strSQL, g_strConexion)

            If dt.Rows.Count = 0 Then
                btnGuardar.Enabled = False
                Exit Sub
            End If
            txtnomniif.Text = dt.Rows(0)("nom_cue_niif")

            strTabla = "CON_RETENCION"
            strCampo = "cod_cue_niif"
            strCriterio = "COD_ret='" & f_strSQL(txtCod.Text) & "' AND ANNO_RET='" & CStr(Year(Now())) & "';"
            If txtcueniif.Text <> f_strCampo(strTabla, strCampo, strCriterio, g_strConexion) Then
                If f_blnEncontrado("CON_RETENCION", "ANNO_RET='" & Year(Now()) & "' AND cod_cue_niif='" & f_strSQL(txtcueniif.Text) & "'", "cod_cue_niif", cn, Nothing) Then
                    txtNom.Focus()
                    btnGuardar.Enabled = True
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            f_blnError()
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when every check passes; each failing check shows a message, focuses the
    ''' box where it can and falls out with the default False. Checks run in this order: code
    ''' present, account present, base percentage above zero, applied percentage above zero,
    ''' duplicate code on insert, and the account must receive movements. The limit txtLim is not
    ''' checked, so zero is accepted.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        Dim blnTest As Boolean = True

        If txtCod.TextLength = 0 Then
            MsgBox("Digite el código.", vbInformation, g_strApp)
            txtCod.Focus()
        ElseIf txtCue.TextLength = 0 Then
            MsgBox("Digite el código de la cuenta contable.", vbInformation, g_strApp)
            txtCue.Focus()
        ElseIf f_Val(txtPBas.Text) <= 0 Then
            MsgBox("El porcentaje debe ser mayor que cero (ø).", vbInformation, g_strApp)
            txtPBas.Focus()
        ElseIf f_Val(txtPApl.Text) <= 0 Then
            MsgBox("El porcentaje a aplicar debe ser mayor que cero (ø).", vbInformation, g_strApp)
            txtPApl.Focus()
        Else
            ' Case blnTest matches True, so edit mode skips the duplicate check because the code
            ' already names the row being edited.
            Select Case g_blnEditando
                Case False
                    ' The code is upper-cased for the check, matching what btnGuardar_Click stores
                    ' after validation.
                    If f_blnEncontrado("CON_RETENCION", "COD_RET='" & f_strSQL(txtCod.Text.ToUpper) & "' AND ANNO_RET=" & CStr(Year(Now())) & ";", "COD_RET", cn, Nothing) Then
                        MsgBox("El código de la retención ya se encuentra registrada en la base de datos.", vbInformation, g_strApp)
                        txtCod.Focus()
                        Exit Function
                    End If
                Case blnTest

            End Select

            ' rec_mov is looked up by account code alone, with no year criterion; a value of "N"
            ' blocks the save.
            If f_strCampo("contabilidad", "rec_mov", "cod_cue ='" & f_strSQL(txtCue.Text) & "'", g_strConexion) = "N" Then
                MsgBox("La cuenta no es auxiliar por lo tanto no puede recibir movimiento. ", vbInformation, g_strApp)
            Else
                Return True
            End If
        End If

    End Function

    Private Sub btnGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGuardar.Click
        Dim blnTest As Boolean = True
        If Not f_blnDatosCorrectos() Then Exit Sub
        ' Upper-casing happens after validation, so the duplicate check and the stored code agree.
        txtCod.Text = txtCod.Text.ToUpper
        txtCue.Text = txtCue.Text.ToUpper
        txtNom.Text = txtNom.Text.ToUpper
        If MsgBox("¿Desea guardar los cambios realizados?.", vbQuestion + vbYesNo, g_strApp) = vbNo Then Exit Sub
        Try
            pgb.Value = 0
            pgb.Maximum = 100
            pgb.Visible = True
            ' The transaction is kept in the global g_Tran and passed to SqlS.f_intSQL along with
            ' cn, so the write commits or rolls back as one unit; the progress values only mark
            ' stages.
            g_Tran = cn.BeginTransaction
            pgb.Value = 40

            Select Case g_blnEditando
                Case False
                    ' Numeric boxes go through Str and are quoted; Str gives positive numbers a
                    ' leading space, e.g. " 5".
                    SqlS.f_intSQL("INSERT INTO CON_RETENCION (anno_ret, cod_ret, COD_CUE, NOM_CUE, cod_cue_niif, nom_cue_niif, por_bas, lim_inf, por_apl)" & _
                                     " VALUES('" & _
                                     CStr(Year(Now())) & "','" & _
                                     f_strSQL(txtCod.Text) & "','" & _
                                     f_strSQL(txtCue.Text) & "','" & _
                                     f_strSQL(txtNom.Text) & "','" & _
                                     f_strSQL(txtcueniif.Text) & "','" & _
                                     f_strSQL(txtnomniif.Text) & "','" & _
                                     Str(txtPBas.Text) & "','" & _
                                     Str(txtLim.Text) & "','" & _
                                     Str(txtPApl.Text) & "');", cn, g_Tran)
                Case blnTest


                    ' The update finds the row by cod_ret and g_intAño rather than Year(Now()),
                    ' which the insert and the lookups use; cod_ret itself is never changed.
                    SqlS.f_intSQL("UPDATE CON_RETENCION SET " & _
                                             "cod_cue='" & f_strSQL(txtCue.Text) & "'," & _
                                             "nom_cue='" & f_strSQL(txtNom.Text) & "'," & _
                                             "cod_cue_niif='" & f_strSQL(txtcueniif.Text) & "'," & _
                                             "nom_cue_niif='" & f_strSQL(txtnomniif.Text) & "'," & _
                                             "por_bas='" & Str(txtPBas.Text) & "'," & _
                                             "lim_inf='" & Str(txtLim.Text) & "'," & _
                                             "por_apl='" & Str(txtPApl.Text) & "' " & _
                                             "WHERE cod_ret='" & f_strSQL(txtCod.Text) & "' AND anno_ret=" & CStr(g_intAño) & ";", cn, g_Tran)
            End Select


            pgb.Value = 100
            g_Tran.Commit()
            pgb.Visible = False
            ' Calls the search handler of the frmRetencionFuente instance directly, so its list
            ' shows the saved row.
            frmRetencionFuente.btnBuscar_Click(Nothing, Nothing)
            MsgBox("Información almacenada con éxito.", vbInformation, g_strApp)
            ' In edit mode the form closes. After an insert it clears the boxes; clearing txtCue
            ' reruns BuscarCuenta, which turns save back on and stops because the box is empty.
            If g_blnEditando = True Then
                Me.Close()
            Else
                txtCod.Text = String.Empty
                txtCue.Text = String.Empty
                txtcueniif.Text = String.Empty
                txtPBas.Text = String.Empty
                txtLim.Text = String.Empty
                txtPApl.Text = String.Empty
                txtNom.Text = String.Empty
                txtnomniif.Text = String.Empty
                txtCod.Focus()
            End If
        Catch ex As Exception
            ' The progress bar is hidden and the transaction undone only when f_blnError returns
            ' True.
            If f_blnError() = True Then
                pgb.Visible = False
                DeshacerTransaccion(g_Tran)
            End If
        End Try
    End Sub

    Private Sub frmRetencionFuenteRegistro_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' On Error Resume Next skips any failing setup step, such as a missing image key, and
        ' loading goes on.
        On Error Resume Next
        ' When the global g_strnormaniif is "N", ActDes disables both NIIF boxes.
        If g_strnormaniif = "N" Then
            ActDes(txtcueniif, False, , "Vacio", "Vacio")
            ActDes(txtnomniif, False, , "Vacio", "Vacio")
        End If
        btnGuardar.Image = frmImg.img.Images("guardar")
        btnCancelar.Image = frmImg.img.Images("cerrar")
    End Sub

    Friend Sub txtCue_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCue.Leave
    End Sub

    Private Sub txtCue_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCue.TextChanged
        ' Every keystroke in the account box runs a database lookup.
        BuscarCuenta()
    End Sub
    Private Sub btnArt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArt.Click
        ' The Tag tells frmSelCueContabilidad which form asked for an account; on OK, focus moves
        ' to the base percentage.
        frmSelCueContabilidad.Tag = "frmRetencionFuenteRegistro"
        If frmSelCueContabilidad.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtPBas.Focus()
        End If
    End Sub

    Private Sub txtcueniif_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcueniif.TextChanged
        BuscarCuentaniif()
    End Sub

    Private Sub btnartniif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnartniif.Click
        ' A separate Tag, with rbtsi checked before the dialog opens, marks this as the NIIF
        ' account selection.
        frmSelCueContabilidad.Tag = "frmRetencionFuenteRegistroniif"
        frmSelCueContabilidad.rbtsi.Checked = True
        If frmSelCueContabilidad.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtPBas.Focus()
        End If
    End Sub

End Class
