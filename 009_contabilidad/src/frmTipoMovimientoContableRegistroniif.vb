''' <summary>
''' Form for adding or editing one accounting movement type (code, name, description and
''' consecutive) in CON_TIPO_MOVIMIENTO for the working year. Saving validates the fields first,
''' then asks for confirmation, then runs a single INSERT or UPDATE inside a transaction. The shared
''' g_blnEditando flag decides which statement runs and whether the form closes or clears its fields
''' afterwards. Every typed value passes through f_strTexto before it is concatenated into SQL.
''' </summary>
Public Class frmTipoMovimientoContableRegistroniif
    Dim strCodigoContableInteres As String

    Private Sub frmTipoMovimientoContableRegistroniif_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Call Dispose()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a single-quoted SQL literal, so O'NEIL
    ''' becomes O''NEIL. Nothing is returned unchanged.
    ''' </summary>
    Private Function f_strTexto(ByVal strTexto As String) As String
        If strTexto Is Nothing Then Return strTexto
        Return strTexto.Replace("'", "''")
    End Function

    'VALIDACION DE LOS DATOS  
    Private Function f_blnDatosCorrectos() As Boolean

        ' Each failed check shows a message, focuses the offending box and exits, so the function
        ' returns its default of False. Only reaching the end sets True.
        If txtCod.TextLength = 0 Then
            MsgBox("Digite el código para el comprobante.", MsgBoxStyle.Information, g_strApp)
            txtCod.Focus()
            Exit Function
        End If

        If txtNom.TextLength = 0 Then
            MsgBox("Digite el nombre para el comprobante.", MsgBoxStyle.Information, g_strApp)
            txtNom.Focus()
            Exit Function
        End If
        If Me.txtCon.TextLength = 0 Then
            MsgBox("Digite el consecutivo para el comprobante.", MsgBoxStyle.Information, g_strApp)
            txtCon.Focus()
            Exit Function
        End If
        ' Zero passes. Only a value below zero is rejected.
        If pg.f_Val(txtCon.Text) < 0 Then
            MsgBox("El consecutivo no puede ser negativo.", MsgBoxStyle.Information, g_strApp)
            txtCon.Focus()
            Exit Function
        End If

        ' A new record needs both its code and its name unused. When editing, the code identifies
        ' the row being changed, so only the name is checked, against rows with a different code.
        ' None of these lookups filter by anno.
        Select Case g_blnEditando
            Case False
                If SqlS.f_blnEncontrado("con_tipo_movimiento",
                                        "cod_tmc='" & f_strTexto(txtCod.Text) & "'",
                                        "cod_tmc", cn, Nothing) Then
                    MsgBox("La cuenta ya se encuentra registrada en la base de datos.", MsgBoxStyle.Information, g_strApp)
                    txtCod.Focus()
                    Exit Function
                End If
                If SqlS.f_blnEncontrado("con_tipo_movimiento",
                                        "nom_tmc='" & f_strTexto(txtNom.Text) & "'",
                                        "nom_tmc", cn, Nothing) Then
                    MsgBox("EL nombre de la cuanta ya se encuentra registrada en la base de datos.", MsgBoxStyle.Information, g_strApp)
                    txtNom.Focus()
                    Exit Function
                End If

            Case True
                If SqlS.f_blnEncontrado("con_tipo_movimiento",
                                        "nom_tmc='" & f_strTexto(txtNom.Text) & "' AND cod_tmc<>'" & f_strTexto(txtCod.Text) & "'",
                                        "nom_tmc", cn, Nothing) Then
                    MsgBox("EL nombre de la cuanta ya se encuentra registrada en la base de datos con otro código.", MsgBoxStyle.Information, g_strApp)
                    txtNom.Focus()
                    Exit Function
                End If
        End Select

        f_blnDatosCorrectos = True
    End Function

    'GUARDAR IMPORTANTE
    Private Sub btnGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGuardar.Click
        If Not f_blnDatosCorrectos() Then Exit Sub
        ' Upper-casing happens after validation, so the duplicate checks compared the text as
        ' typed, while the stored values are upper case.
        txtCod.Text = txtCod.Text.ToUpper
        txtNom.Text = txtNom.Text.ToUpper

        If MsgBox("¿Desea guardar los cambios realizados?.",
                  MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp) = MsgBoxResult.No Then Exit Sub
        Try
            pgb.Value = 0
            pgb.Maximum = 100
            pgb.Visible = True
            ' The transaction is kept in the shared g_Tran and passed to each SQL call. It is
            ' committed below, or handed to SqlS.DeshacerTransaccion in the Catch block.
            g_Tran = cn.BeginTransaction()
            pgb.Value = 40
            Select Case g_blnEditando
                Case False
                    ' The working year is stored in anno. The consecutive is written as a quoted
                    ' text literal.
                    SqlS.f_intSQL("INSERT INTO CON_TIPO_MOVIMIENTO (cod_tmc, nom_tmc, des_tmc, con_tmc, anno) " &
                                     "VALUES('" & f_strTexto(txtCod.Text) & "','" &
                                                  f_strTexto(txtNom.Text) & "','" &
                                                  f_strTexto(txtDes.Text) & "','" &
                                                  f_strTexto(txtCon.Text) & "'," & g_intAñoTrabajo & ");", cn, g_Tran)
                Case True
                    ' The row is matched by code and working year, and the code itself is never
                    ' changed.
                    SqlS.f_intSQL("UPDATE CON_TIPO_MOVIMIENTO SET " &
                                     "nom_tmc='" & f_strTexto(txtNom.Text) & "'," &
                                     "con_tmc='" & f_strTexto(txtCon.Text) & "'," &
                                     "des_tmc='" & f_strTexto(txtDes.Text) & "' " &
                                     "WHERE cod_tmc='" & f_strTexto(txtCod.Text) & "' and anno = " & g_intAñoTrabajo & ";", cn, g_Tran)
            End Select
            pgb.Value = 100

            g_Tran.Commit()
            pgb.Visible = False
            ' Calls the list form's search handler with Nothing arguments so that the saved row
            ' appears there.
            frmTipoMovimientoContableniif.btnBuscar_Click(Nothing, Nothing)
            MsgBox("Información almacenada con éxito.", MsgBoxStyle.Information, g_strApp)

            ' In edit mode the form closes after saving. In new mode it clears the boxes so
            ' another record can be entered.
            If g_blnEditando Then
                Me.Close()
            Else
                txtCod.Text = String.Empty
                txtCon.Text = String.Empty
                txtDes.Text = String.Empty
                txtNom.Text = String.Empty
                txtCod.Focus()
            End If
        Catch ex As Exception
            ' The progress bar is hidden and the transaction handed back only when
            ' pg.f_blnError("") returns True.
            If pg.f_blnError("") Then
                pgb.Visible = False
                Call SqlS.DeshacerTransaccion(g_Tran)
            End If
        End Try

    End Sub

    Private Sub frmTipoMovimientoContableRegistroniif_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' If an image key is missing, the error is skipped, the button stays without an image, and
        ' the form still loads.
        On Error Resume Next
        btnGuardar.Image = frmImg.img.Images.Item("guardar")
        btnCancelar.Image = frmImg.img.Images.Item("cerrar")
    End Sub
End Class
