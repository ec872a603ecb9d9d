' Adds or edits one row of CON_PERIODO_DETERIORO for the current year, using the shared Firebird
' connection cn. The global g_blnEditando picks the path: add mode checks for a duplicate code,
' then inserts, while edit mode updates the row matching the code. Saving runs in this order:
' validate, ask for confirmation, open g_Tran, write, commit, refresh the search form, then close
' (edit) or clear the fields (add).
Imports FirebirdSql.Data.FirebirdClient

Public Class frmperiododeteriororegistro

#Region "Declaración de variables"
    Private strCodigoContableInteres As String
#End Region

    Public Sub New()
        InitializeComponent()
        ' Both numeric fields start with whatever pg.f_Val returns for zero, so they never start
        ' blank.
        txtLim.Text = pg.f_Val(0)
        txtPBas.Text = pg.f_Val(0)
    End Sub


    Private Sub frmperiododeteriororegistro_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MyBase.Dispose()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns True only when every check passes. A failing check shows a message, focuses its
    ''' field and leaves the function at its default False. The days fields are checked only for
    ''' being non-empty, while percentage and rate must parse above zero.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        If txtCod.TextLength = 0 Then
            MsgBox("Digite el código.", MsgBoxStyle.Information, g_strApp)
            txtCod.Focus()
        ElseIf txtdiainicial.Text = "" Then
            MsgBox("Digite los dias inicial.", MsgBoxStyle.Information, g_strApp)
            txtdiainicial.Focus()
        ElseIf txtdiafinal.Text = "" Then
            MsgBox("Digite los dias final.", MsgBoxStyle.Information, g_strApp)
            txtdiafinal.Focus()
        ElseIf pg.f_Val(txtPBas.Text) <= 0 Then
            MsgBox("El porcentaje debe ser mayor que cero (ø).", MsgBoxStyle.Information, g_strApp)
            txtPBas.Focus()
        ElseIf pg.f_Val(txtLim.Text) <= 0 Then
            MsgBox("La tasa debe ser mayor que 0 (ø).", MsgBoxStyle.Information, g_strApp)
            txtLim.Focus()
        Else
            Select Case g_blnEditando
                Case False
                    ' In add mode a code counts as a duplicate only within the current year. The
                    ' code is uppercased and its quotes doubled, matching how btnGuardar stores
                    ' it.
                    If SqlS.f_blnEncontrado("CON_PERIODO_DETERIORO", "COD_PERIODO='" & txtCod.Text.ToUpper.Replace("'", "''") & "'" & " AND ANNO_RET=" & Year(Now) & ";", "COD_PERIODO", cn) Then
                        MsgBox("El código del periodo ya se encuentra registrada en la base de datos.", MsgBoxStyle.Information, g_strApp)
                        txtCod.Focus()
                        Exit Function
                    End If
                ' Edit mode has no duplicate check because the code identifies the row being
                ' updated.
                Case True
            End Select


            f_blnDatosCorrectos = True
        End If
    End Function

    Private Sub btnGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGuardar.Click
        'Verificar los datos correctos
        If Not f_blnDatosCorrectos() Then Exit Sub

        ' The code is uppercased before saving so the stored value matches the uppercased lookup
        ' in f_blnDatosCorrectos.
        txtCod.Text = txtCod.Text.ToUpper
        txtdiainicial.Text = txtdiainicial.Text.ToUpper

        If MsgBox("¿Desea guardar los cambios realizados?.", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp) = MsgBoxResult.No Then Exit Sub
        Try
            'Iniciar la transacción
            pgb.Value = 0
            pgb.Maximum = 100
            pgb.Visible = True
            ' The transaction is kept in the global g_Tran so that both the write and the rollback
            ' in Catch use the same one.
            g_Tran = cn.BeginTransaction
            ''guarda los datos del periodo
            pgb.Value = 40
            Select Case g_blnEditando
                Case False  'ADICION 

                    ' anno_ret comes from the clock at save time. Str turns the percentage and
                    ' rate into numbers written with a period as the decimal separator.
                    SqlS.f_intSQL("INSERT INTO CON_PERIODO_DETERIORO " & _
                             "(anno_ret, cod_periodo, dia_inicial, dia_final, top_porcentaje, tasa_efectiva) " & _
                              "VALUES('" & Year(Now) & "','" & txtCod.Text.Replace("'", "''") & "','" & txtdiainicial.Text.Replace("'", "''") & "','" & txtdiafinal.Text.Replace("'", "''") & _
                              "','" & Str(txtPBas.Text) & "','" & Str(txtLim.Text) & "');", cn, g_Tran)


                Case True  'EDICION
                    ' The row is found by code plus current year, and only the days, percentage
                    ' and rate change.
                    SqlS.f_intSQL("UPDATE CON_PERIODO_DETERIORO" & _
                                " SET " & _
                                "dia_inicial='" & txtdiainicial.Text.Replace("'", "''") & "'," & _
                                "dia_final='" & txtdiafinal.Text.Replace("'", "''") & "'," & _
                                "top_porcentaje='" & Str(txtPBas.Text) & "'," & _
                                "tasa_efectiva='" & Str(txtLim.Text) & "' " & _
                                "WHERE cod_periodo='" & txtCod.Text.Replace("'", "''") & "'" & " AND anno_ret=" & Year(Now) & ";", cn, g_Tran)

            End Select




            pgb.Value = 100


            g_Tran.Commit()
            pgb.Visible = False
            ' Calls the search handler on the listing form's default instance so the saved row
            ' shows there.
            frmperiododeterioro.btnBuscar_Click(Nothing, Nothing)
            MsgBox("Información almacenada con éxito.", MsgBoxStyle.Information, g_strApp)

            'Cerrar el formulario si fue llamado para editar, limpiar e inicializar
            'la pantalla si es para adicionar nuevo registro

            If g_blnEditando Then
                Me.Close()
            Else
                ' In add mode the fields are cleared for the next entry, and focus returns to the
                ' code.
                txtCod.Text = String.Empty
                txtdiainicial.Text = String.Empty
                txtPBas.Text = String.Empty
                txtLim.Text = String.Empty
                txtdiainicial.Text = String.Empty
                txtdiafinal.Text = String.Empty
                txtCod.Focus()
            End If
        Catch ex As Exception
            ' The progress bar is hidden and g_Tran rolled back only when pg.f_blnError returns
            ' True.
            If pg.f_blnError() Then
                pgb.Visible = False
                SqlS.DeshacerTransaccion(g_Tran)
            End If
        End Try
    End Sub

    Private Sub frmperiododeteriororegistro_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' On Error Resume Next lets loading go on if an image key is not found in frmImg.img.
        On Error Resume Next

        'Asignar los iconos a los botones

        btnGuardar.Image = frmImg.img.Images("guardar")
        btnCancelar.Image = frmImg.img.Images("cerrar")


    End Sub

    Friend Sub txtdiainicial_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdiainicial.Leave

    End Sub

    Private Sub txtdiainicial_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdiainicial.TextChanged

    End Sub

    Private Sub btnArt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The Tag is set before ShowDialog so the selection dialog can read which form opened it.
        frmSelCueContabilidad.Tag = "frmRetencionFuenteRegistro"
        If frmSelCueContabilidad.ShowDialog = DialogResult.OK Then

            txtPBas.Focus()
        End If
    End Sub


End Class
