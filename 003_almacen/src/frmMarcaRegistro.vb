''' <summary>
''' Registers a new brand or renames an existing one in the table alm_marca. The Aceptar button
''' first checks that a name is filled in and asks for confirmation, then calls GuardarMarca.
''' GuardarMarca picks insert or update from the shared flag g_blnEditando and runs duplicate checks
''' before opening a transaction on the shared connection cn. It then commits and closes the form.
''' After saving, the calling list is refreshed, and an error jumps to a label that rolls back
''' g_Transaccion.
''' </summary>
Public Class frmMarcaRegistro

    ''' <summary>
    ''' Returns False, the function's default value, when the brand name is empty, after telling the
    ''' user and focusing the field; otherwise it returns True.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        '******************************************************
        '* Proposito : Revisa si los datos estan completos
        '* Retorna   : Verdadero o Falso
        '******************************************************

        If txtMarca.Text = "" Then
            MsgBox("Debe ingresar el nombre de la marca.", vbInformation, g_strApp)
            txtMarca.Focus()
            Exit Function
        End If

        f_blnDatosCorrectos = True
    End Function

    Private Sub GuardarMarca()
        '******************************************************
        '* Proposito : Registra o Actualiza el tipo de Marca
        '******************************************************
        Dim lb_Actualizado As Boolean = True

        ' Case False handles a new brand, while Case lb_Actualizado, which is always True, handles
        ' editing.
        Select Case g_blnEditando
            Case False
                '-> Nuevo
                txtCodigo.Text = SqlS.f_strMaximoMas1("alm_marca", "cod_marca", cn, g_Transaccion)
                If SqlS.f_blnEncontrado("alm_marca", "cod_marca='" & Replace(txtCodigo.Text, "'", "''") & "'", "cod_marca", g_strConexion) Then
                    MsgBox("El código de la marca ya se encuentra registrado.", vbInformation, g_strApp)
                    txtCodigo.Focus()
                    Exit Sub

                ElseIf SqlS.f_blnEncontrado("alm_marca", "nom_marca='" & Replace(txtMarca.Text, "'", "''") & "'", "nom_marca", g_strConexion) Then
                    MsgBox("La marca ya se encuentra registrada.", vbInformation, g_strApp)
                    txtMarca.Focus()
                    Exit Sub
                End If

                ' The transaction begins only after both duplicate checks pass, so an early Exit
                ' Sub leaves no transaction open.
                g_Transaccion = cn.BeginTransaction

                SqlS.f_intSQL("INSERT INTO alm_marca(cod_marca, nom_marca) VALUES('" & Replace(txtCodigo.Text, "'", "''") & "','" & Replace(txtMarca.Text, "'", "''") & "')", cn, g_Transaccion)

            Case lb_Actualizado
                ' Rejects a rename when another code already holds the same name; the row being
                ' edited is excluded by the cod_marca <> condition.
                If SqlS.f_blnEncontrado("alm_marca", "nom_marca='" & Replace(txtMarca.Text, "'", "''") & "' AND cod_marca <>'" & Replace(txtCodigo.Text, "'", "''") & "'", "cod_marca", g_strConexion) Then
                    MsgBox("La marca se encuentra registrada con otro código.", vbInformation, g_strApp)
                    txtMarca.Focus()
                    Exit Sub
                End If

                g_Transaccion = cn.BeginTransaction

                '-> Editando
                SqlS.f_intSQL("UPDATE alm_marca SET nom_marca = '" & Replace(txtMarca.Text, "'", "''") & "'" & _
                              " WHERE cod_marca =" & txtCodigo.Text _
                              , cn, g_Transaccion)
        End Select

        ' Both branches reach this point; closing the form then fires FormClosed, which disposes
        ' it.
        g_Transaccion.Commit()
        Me.Close()
    End Sub


    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        '******************************************************
        '* Proposito : Evento Aceptar
        '******************************************************

        '-> Si faltan datos obligatorios
        If Not f_blnDatosCorrectos() Then Exit Sub

        ' Answering No keeps the form open with its data unchanged.
        If MsgBox("Desea guardar los cambios realizados?", vbQuestion + vbYesNo, g_strApp) = vbNo Then Exit Sub

        On Error GoTo Salir

        GuardarMarca()

        ' With Tag "1" the brand combo on frmArticuloRegistro is cleared and reloaded; any other
        ' Tag refreshes frmMarca instead. This also runs when GuardarMarca exits early on a
        ' duplicate.
        If txtCodigo.Tag = "1" Then
            frmArticuloRegistro.cboMarca.Items.Clear()
            SqlS.LlenarObjeto("alm_marca", "nom_marca", "cod_marca", "", "", frmArticuloRegistro.cboMarca, g_strConexion, -1)
        Else
            frmMarca.LlenarMarca()
        End If

' This label is reached after success as well as after an error; the rollback runs only when
' pg.f_blnError returns True.
Salir:

        Dim lb_Error As String = ""
        If pg.f_blnError(lb_Error) Then
            SqlS.DeshacerTransaccion(g_Transaccion)
        End If
    End Sub

    Private Sub frmMarcaRegistro_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        '*******************************************************************************
        '* Proposito : Cerrar formulario
        '*******************************************************************************
        Me.Dispose()
    End Sub

    Private Sub frmMarcaRegistro_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        '******************************************************
        '* Proposito : Cargar los objetos propios del form
        '******************************************************
        On Error Resume Next
        ' Resume Next lets the form finish loading even if an image key cannot be read.
        btnAceptar.Image = frmImg.img.Images("ok")

        btnCancelar.Image = frmImg.img.Images("prohibido")

        On Error GoTo 0

        On Error GoTo Salir

Salir:
        Dim ls_Error As String = ""
        ' The result is not used here, unlike in btnAceptar_Click, where it decides the rollback.
        pg.f_blnError(ls_Error)
    End Sub

    Public Sub New()
        '******************************************************
        '* Proposito : Contruye el formulario
        '******************************************************
        InitializeComponent()
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        ' Closes without saving, since GuardarMarca runs only from btnAceptar_Click.
        Me.Close()
    End Sub
End Class
