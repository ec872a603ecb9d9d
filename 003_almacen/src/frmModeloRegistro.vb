Imports SySObjects
Public Class frmModeloRegistro
    ''' <summary>
    ''' Returns True only when txtModelo has text; when it is empty it warns, puts focus back on the
    ''' box and exits, so the function returns Boolean's default False.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        Dim mensaje As String
        If txtModelo.Text = "" Then
            mensaje = "Debe ingresar el nombre del modelo."
            MsgBox(mensaje, MsgBoxStyle.Information, g_strApp)
            txtModelo.Focus()
            Exit Function
        End If

        Return True
    End Function
    ''' <summary>
    ''' Inserts or updates one alm_modelo row depending on g_blnEditando. Duplicate checks run
    ''' before any transaction is opened, so an early Exit Sub leaves nothing to roll back. On
    ''' success it commits the shared g_Transaccion and closes the form.
    ''' </summary>
    Private Sub GuardarModelo()
        Dim data As Boolean = True
        ' data is fixed at True, so Case Not data matches when g_blnEditando is False (new record)
        ' and Case data matches when it is True (edit).
        Select Case g_blnEditando
            Case Not data
                'ingresar registro
                txtCodigo.Text = SqlS.f_strMaximoMas1("alm_modelo", "cod_modelo", cn, g_Transaccion)
                If SqlS.f_blnEncontrado("alm_modelo", "cod_modelo='" & txtCodigo.Text & "'", "cod_modelo", g_strConexion) Then
                    MsgBox("El código del modelo ya se encuentra registrado.", MsgBoxStyle.Information, g_strApp)
                    txtCodigo.Focus()
                    Exit Sub
                End If
                ' Single quotes in the name are doubled, so a name like O'Neil compares correctly
                ' as a SQL literal.
                If SqlS.f_blnEncontrado("alm_modelo", "nom_modelo='" & Replace(txtModelo.Text, "'", "''") & "'", "nom_modelo", g_strConexion) Then
                    MsgBox("El modelo ya se encuentra registrada.", MsgBoxStyle.Information, g_strApp)
                    txtModelo.Focus()
                    Exit Sub
                End If
                g_Transaccion = cn.BeginTransaction
                SqlS.f_intSQL("INSERT INTO alm_modelo(cod_modelo, nom_modelo) VALUES('" _
                              & txtCodigo.Text _
                              & "','" & Replace(txtModelo.Text, "'", "''") _
                              & "')", cn, g_Transaccion)

            Case data
                'modificar registro
                If SqlS.f_blnEncontrado("alm_modelo", "nom_modelo='" & Replace(txtModelo.Text, "'", "''") & "' AND cod_modelo <>'" & txtCodigo.Text & "'", "cod_modelo ", g_strConexion) Then
                    MsgBox("El modelo ya se encuentra registrada con otro código.", MsgBoxStyle.Information, g_strApp)
                    txtModelo.Focus()
                    Exit Sub
                End If
                g_Transaccion = cn.BeginTransaction
                SqlS.f_intSQL("UPDATE alm_modelo SET nom_modelo = '" & Replace(txtModelo.Text, "'", "''") & "' WHERE cod_modelo =" & txtCodigo.Text, cn, g_Transaccion)

        End Select

        ' Reached only after one branch has begun g_Transaccion, because every validation failure
        ' exits first.
        g_Transaccion.Commit()
        Me.Close()

    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        If f_blnDatosCorrectos() = False Then Exit Sub

        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp) = MsgBoxResult.No Then Exit Sub

        ' From here, any runtime error while saving or refreshing jumps to salir, where the
        ' pending transaction is undone if pg.f_blnError reports True.
        On Error GoTo salir

        Call GuardarModelo()

        ' Tag "1" refills the model combo on frmArticuloRegistro; any other tag refreshes the list
        ' on frmModelo.
        If txtCodigo.Tag = "1" Then
            frmArticuloRegistro.cboModelo.Items.Clear()
            SqlS.LlenarObjeto("alm_modelo", "nom_modelo", "cod_modelo", "", "", frmArticuloRegistro.cboModelo, g_strConexion, -1)
        Else
            frmModelo.LlenarModelo()
        End If
' Normal completion also falls through to this label.
salir:
        If pg.f_blnError("") Then SqlS.DeshacerTransaccion(g_Transaccion)
    End Sub

    Private Sub frmModeloRegistro_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frmModeloRegistro_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Errors here are ignored, so a missing image in frmImg does not stop the form from
        ' loading.
        On Error Resume Next
        btnAceptar.Image = frmImg.img.Images("ok")
        btnCancelar.Image = frmImg.img.Images("prohibido")
        On Error GoTo 0

        On Error GoTo salir

salir:
        pg.f_blnError("")
    End Sub

    Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub
End Class
