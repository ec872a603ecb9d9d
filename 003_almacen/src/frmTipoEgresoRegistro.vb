' Provides a dialog for adding or editing an egress type record. Accept runs the field checks,
' asks for confirmation, then saves inside a transaction on the shared connection `cn` and
' refreshes the list on `frmTipoEgreso`. The global `g_blnEditando` chooses between insert and
' update. In edit mode, `g_lngCodTipoEgreso` must already hold the record's code before Accept is
' pressed.
Imports VB = Microsoft.VisualBasic
Public Class frmTipoEgresoRegistro
    Friend g_intRow As Integer
    Friend g_lngCodTipoEgreso As Long
    Private Function f_blnDatosCorrectos() As Boolean
        If txtTipoEgreso.Text = "" Then
            MsgBox("Debe ingresar el tipo de egreso.", MsgBoxStyle.Information, g_strApp)
            txtTipoEgreso.Focus()
            ' `Exit Function` leaves the Boolean at its default, so the function returns False and
            ' the save is aborted.
            Exit Function
        End If
        ' Each radio pair needs one checked button, because the save maps only the checked state
        ' to a one-letter flag.
        If ((rbtInterno.Checked = False) And (rbtExterno.Checked = False)) Then
            MsgBox("Debe seleccionar el tipo de movimiento.", MsgBoxStyle.Information, g_strApp)
            Exit Function
        End If
        If ((rbtSi.Checked = False) And (rbtNo.Checked = False)) Then
            MsgBox("Debe seleccionar la afectación contable.", MsgBoxStyle.Information, g_strApp)
            Exit Function
        End If
        Return True
    End Function

    Private Sub GuardarTipoEgreso()
        Dim blnEncontrado As Boolean, strsql As String

        g_Transaccion = cn.BeginTransaction()
        Select Case g_blnEditando
            Case False
                ' Single quotes in the name are doubled so the typed text stays inside the SQL
                ' string literal.
                If SqlS.f_blnEncontrado("alm_orden_egreso_tipo", "nom_tipo_egreso='" & Replace(txtTipoEgreso.Text, "'", "''") & "'", "nom_tipo_egreso", g_strConexion) Then
                    MsgBox("El tipo de egreso ya se encuentra registrado.", MsgBoxStyle.Information, g_strApp)
                    txtTipoEgreso.Focus()
                    ' The transaction was already opened above, so every early exit rolls it back
                    ' before returning.
                    SqlS.DeshacerTransaccion(g_Transaccion)
                    Exit Sub
                End If

                ' The code comes from `f_strMaximoMas1`. The type is stored as "I" or "E", and the
                ' accounting flag as "S" or "N".
                SqlS.f_intSQL("INSERT INTO alm_orden_egreso_tipo (cod_tipo_egreso, nom_tipo_egreso, interno_externo, afecta_contabilidad) " & _
                                       "VALUES('" & SqlS.f_strMaximoMas1("alm_orden_egreso_tipo", "cod_tipo_egreso", g_strConexion) & "','" & Replace(txtTipoEgreso.Text, "'", "''") & "','" & _
                                       IIf(rbtInterno.Checked = True, "I", "E") & "','" & IIf(rbtSi.Checked = True, "S", "N") & "')", cn, g_Transaccion)
            Case True
                ' Excluding the record's own code lets an edit keep its current name while still
                ' rejecting names used by other records.
                If SqlS.f_blnEncontrado("alm_orden_egreso_tipo", "nom_tipo_egreso='" & Replace(txtTipoEgreso.Text, "'", "''") & "' AND cod_tipo_egreso <>'" & g_lngCodTipoEgreso & "'", "cod_tipo_egreso", g_strConexion) Then
                    MsgBox("El tipo de orden de egreso se encuentra registrado con otro código.", MsgBoxStyle.Information, g_strApp)
                    txtTipoEgreso.Focus()
                    SqlS.DeshacerTransaccion(g_Transaccion)
                    Exit Sub
                End If
                SqlS.f_intSQL("UPDATE alm_orden_egreso_tipo " & _
                                "SET nom_tipo_egreso = '" & Replace(txtTipoEgreso.Text, "'", "''") & "', " & _
                                       "interno_externo = '" & IIf(rbtInterno.Checked = True, "I", "E") & "',  " & _
                                       "afecta_contabilidad='" & IIf(rbtSi.Checked = True, "S", "N") & "' " & _
                                       "WHERE cod_tipo_egreso =" & g_lngCodTipoEgreso, cn, g_Transaccion)

        End Select
        g_Transaccion.Commit()
        Me.Close()
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        If Not f_blnDatosCorrectos() Then Exit Sub
        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp) = MsgBoxResult.No Then Exit Sub
' The label below is reached both after a normal save and on an error. A rollback happens only
' when `pg.f_blnError` returns True.
On Error GoTo Err_btnAceptar_Click
        GuardarTipoEgreso()
        frmTipoEgreso.LlenarTipoEgreso()

Err_btnAceptar_Click:
        Dim strerr As String = ""
        If pg.f_blnError(strerr) Then
            SqlS.DeshacerTransaccion(g_Transaccion)
        End If
    End Sub

    Private Sub frmTipoEgresoRegistro_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' The form is disposed on close, so a fresh instance is needed for each use.
        Me.Dispose()
    End Sub

    Private Sub frmTipoEgresoRegistro_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
' If an image key is missing, the error is ignored and the button stays without an icon.
On Error Resume Next
        btnAceptar.Image = frmImg.img.Images("ok")
        btnCancelar.Image = frmImg.img.Images("prohibido")
On Error GoTo 0
    End Sub

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub
End Class
