''' <summary>
''' Form that registers a new job position or renames an existing one. The Accept button runs
''' f_blnDatosCorrectos, asks for confirmation and then calls GuardarCargo. GuardarCargo checks the
''' cargo table for duplicates through g_strConexion, then writes through the shared connection cn
''' inside the transaction g_Tran. On commit it stores the code in g_strEnviar and closes the form.
''' Any run-time error in that path jumps to ErrHand, which rolls g_Tran back.
''' </summary>
Public Class frmCargoRegistro

    ''' <summary>
    ''' Set only after a successful commit, just before the form closes. It keeps its previous value
    ''' if the user cancels or validation stops the save.
    ''' </summary>
    Friend g_strEnviar As String 'Esta variable guarda el codigo ingresado en el cargo.

    Private Sub GuardarCargo()
        Dim Respuesta As Boolean = True

        ' False creates a record, so both the code and the name must be unused. True edits a
        ' record, so only the name is rewritten and it may not belong to a different code. The
        ' code is the key and is never updated.
        Select Case g_blnEditando
            Case False
                ' Doubling quotes keeps the literal intact: O'Brien becomes 'O''Brien' in the
                ' WHERE clause. Every SQL value below follows the same rule.
                If SqlS.f_blnEncontrado("cargo", "cod_cargo='" & Replace(txtCodigo.Text, "'", "''") & "' ", "cod_cargo", g_strConexion) Then
                    ' Se debe validar que el código no esté previamente registrado
                    MsgBox("El código del cargo ya se encuentra registrado.", vbInformation + vbOKOnly, My.Application.Info.ProductName)
                    txtCodigo.Focus()
                    Exit Sub
                End If
                If SqlS.f_blnEncontrado("cargo", "nom_cargo='" & Replace(txtCargo.Text, "'", "''") & "' ", "nom_cargo", g_strConexion) Then
                    ' Se debe validar que el cargo no esté previamente registrada
                    MsgBox("El cargo ya se encuentra registrada.", vbInformation + vbOKOnly, My.Application.Info.ProductName)
                    txtCargo.Focus()
                    Exit Sub
                End If
                ' Si pasó los anteriores filtros, está listo para guardar
                g_Tran = cn.BeginTransaction
                ' Ingresar ese nuevo código de cargo
                SqlS.f_intSQL("INSERT INTO cargo" & _
                           "(" & _
                           "cod_cargo, " & _
                           "nom_cargo, " & _
                           "ide_nivel_cargo" & _
                           ") " & _
                           "VALUES(" & _
                           "'" & Replace(txtCodigo.Text, "'", "''") & "'," & _
                           "'" & Replace(txtCargo.Text, "'", "''") & "'," & _
                           "'" & Replace(txtnivel.Text, "'", "''") & "'" & _
                           ")", cn, g_Tran)
            ' Because the check excludes the record's own code, saving an unchanged name during an
            ' edit is accepted.
            Case True
                'Validar si existe el nombre del cargo con otro código.
                If SqlS.f_blnEncontrado("cargo", "nom_cargo='" & Replace(txtCargo.Text, "'", "''") & "' AND cod_cargo <> '" & Replace(txtCodigo.Text, "'", "''") & "'", "nom_cargo", g_strConexion) Then
                    'Se debe validar que la cargo no esté previamente registrada.
                    MsgBox("El cargo ya se encuentra registrada con otro código.", vbInformation + vbOKOnly, Me.Text)
                    txtCargo.Focus()
                    Exit Sub
                End If
                ' Si pasó los anteriores filtros, está listo para guardar
                g_Tran = cn.BeginTransaction
                ' Actualizar ese nuevo nombre de la cargo
                SqlS.f_intSQL("UPDATE cargo SET " & _
                           "nom_cargo = " & _
                           "'" & Replace(txtCargo.Text, "'", "''") & "' " & _
                           "WHERE cod_cargo = " & _
                           "'" & Replace(txtCodigo.Text, "'", "''") & "'", cn, g_Tran)
        End Select
        ' Reached only when neither branch exited early, so a transaction was always started
        ' before this commit.
        g_Tran.Commit()

        'Guardo el codigo del cargo ingresado en la variable del formulario
        g_strEnviar = txtCodigo.Text
        ' Closing fires FormClosed, which disposes the form.
        Me.Close()
    End Sub
    Private Function f_blnDatosCorrectos() As Boolean
        ' Each early Exit Function returns the Boolean default False. Focus moves to the first
        ' empty field.
        If txtCodigo.Text = "" Then
            MsgBox("Debe ingresar el código del cargo.", vbInformation + vbOKOnly, My.Application.Info.ProductName)
            txtCodigo.Focus()
            Exit Function
        End If

        If txtCargo.Text = "" Then
            MsgBox("Debe ingresar el nombre del cargo.", vbInformation + vbOKOnly, My.Application.Info.ProductName)
            txtCargo.Focus()
            Exit Function
        End If

        Return True
    End Function

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        If f_blnDatosCorrectos() Then
            ' Answering No leaves the form open with its data untouched.
            If MsgBox("Desea guardar los cambios realizados?", vbQuestion + vbYesNo, My.Application.Info.ProductName) = vbNo Then Exit Sub
            ' ErrHand also runs on success by falling through after GuardarCargo returns. Only a
            ' True result from f_blnError triggers the rollback.
            On Error GoTo ErrHand
            GuardarCargo()
ErrHand:
            Dim strProcedimiento As String = ""
            If f_blnError(strProcedimiento) Then
                SqlS.DeshacerTransaccion(g_Tran)
                Exit Sub
            End If
        End If
    End Sub

    Private Sub frmCargoRegistro_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Public Sub frmCargoRegistro_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A missing image resource is ignored; error trapping is switched back off right after.
        On Error Resume Next
        btnAceptar.Image = My.Resources.guardar16
        btnCancelar.Image = My.Resources.cancelar16
        On Error GoTo 0
        ' The handlers are attached on every Load. The code field takes EnteroRequerido on
        ' KeyPress and the name field takes TextoRequerido.
        AddHandler txtCargo.GotFocus, AddressOf pg.GotFocus
        AddHandler txtCargo.LostFocus, AddressOf pg.LostFocus
        AddHandler txtCargo.KeyPress, AddressOf TextoRequerido
        AddHandler txtCodigo.GotFocus, AddressOf pg.GotFocus
        AddHandler txtCodigo.LostFocus, AddressOf pg.LostFocus
        AddHandler txtCodigo.KeyPress, AddressOf EnteroRequerido
    End Sub
End Class
