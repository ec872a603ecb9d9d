''' <summary>
''' Registers or edits a line record in the alm_linea table. Accepting checks that the name box is
''' filled, asks for confirmation, then calls GuardarLinea. When g_blnEditando is False,
''' GuardarLinea inserts a row under a new code one past the current maximum; otherwise it renames
''' the row for the existing code. Each write runs in g_Transaccion on cn and is committed before
''' the form closes. Afterwards the caller's list is refilled, and any error jumps to a handler that
''' can roll the transaction back.
''' </summary>
Public Class frmLineaRegistro
    Friend g_intRow As Integer
    Friend g_strIdeMunicipio As String

    ''' <summary>
    ''' Leaves the result at its default False when the name is empty, focusing the box, so the
    ''' caller stops before any database work.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        If txtUnidadMedida.Text = "" Then
            MsgBox("Debe ingresar el nombre de la línea.", MsgBoxStyle.Information, g_strApp)
            txtUnidadMedida.Focus()
            Exit Function
        End If
        f_blnDatosCorrectos = True
    End Function
    Private Sub GuardarLinea()
        Const mc_blnGuardando = True
        Dim strMaximo As String
        Dim blnGuardando As Boolean
        ' The shared editing flag decides the branch: False inserts a new line, True updates the
        ' name of the code already shown in txtCodigo.
        blnGuardando = g_blnEditando 'Se obtiene el modo en el cual se encuentra el formulario
        If blnGuardando = False Then
            'Encontrar el máximo que existe en la base 
            'para generar el nuevo código del Item
            strMaximo = f_strMaximoMas1("alm_linea",
                                        "cod_linea",
                                        cn,
                                        g_Transaccion)
            ' The generated code is written into the box so that the duplicate check and the
            ' INSERT below both use it.
            txtCodigo.Text = strMaximo
            If f_blnEncontrado("alm_linea",
                               "cod_linea='" & Replace(txtCodigo.Text, "'", "''") & "'",
                               "cod_linea",
                               g_strConexion) Then
                'Esta validación se puede omitir si utilizamos el código automático
                MsgBox("El código de la línea ya se encuentra registrado.",
                       MsgBoxStyle.Information,
                       g_strApp)
                txtCodigo.Focus()
                Exit Sub
            End If
            ' Names must be unique across the whole table, so a new line with an existing name is
            ' rejected before anything is written.
            If f_blnEncontrado("alm_linea",
                               "nom_linea='" & Replace(txtUnidadMedida.Text, "'", "''") & "'",
                               "nom_linea",
                               g_strConexion) Then
                MsgBox("La línea ya se encuentra registrada.",
                       MsgBoxStyle.Information,
                       g_strApp)
                txtUnidadMedida.Focus()
                Exit Sub
            End If

            ' The transaction starts only after every check has passed, so an early Exit Sub never
            ' leaves one open.
            g_Transaccion = cn.BeginTransaction
            f_intSQL("INSERT INTO alm_linea(" &
                     "cod_linea, " &
                     "nom_linea) " &
                     "VALUES('" &
                     Replace(txtCodigo.Text, "'", "''") & "','" &
                     Replace(txtUnidadMedida.Text, "'", "''") & "')",
                     cn,
                     g_Transaccion)
        Else
            ' The name check excludes this record's own code, so saving without changing the name
            ' is allowed.
            If blnGuardando = mc_blnGuardando Then
                'Editando
                If f_blnEncontrado("alm_linea",
                               "nom_linea='" & Replace(txtUnidadMedida.Text, "'", "''") & "' AND cod_linea <>'" & Replace(txtCodigo.Text, "'", "''") & "'",
                               "cod_linea",
                               g_strConexion) Then

                    MsgBox("La línea se encuentra registrada con otro código.",
                           MsgBoxStyle.Information,
                           g_strApp)
                    txtUnidadMedida.Focus()
                    Exit Sub
                End If
                g_Transaccion = cn.BeginTransaction
                f_intSQL("UPDATE alm_linea " &
                         "SET nom_linea = '" & Replace(txtUnidadMedida.Text, "'", "''") & "' " &
                         "WHERE cod_linea ='" & Replace(txtCodigo.Text, "'", "''") & "'",
                         cn,
                         g_Transaccion)
            End If
        End If
        ' Commits whichever statement ran; closing the form then fires FormClosed, which disposes
        ' it.
        g_Transaccion.Commit()
        Me.Close()
    End Sub
    Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAceptar.Click

        If Not f_blnDatosCorrectos() Then Exit Sub

        If MsgBox("Desea guardar los cambios realizados?",
                  MsgBoxStyle.YesNo Or MsgBoxStyle.Question,
                  g_strApp) = MsgBoxResult.No Then Exit Sub

        ' From here on, any error in saving or refilling jumps to Salir; a successful run also
        ' falls through to Salir.
        On Error GoTo Salir
        GuardarLinea()
        ' A Tag of "1" means the form was opened from the article form, so its line combo is
        ' cleared and reloaded; otherwise the line list form is refreshed.
        If txtCodigo.Tag = "1" Then
            frmArticuloRegistro.cboLinea.Items.Clear()
            LlenarObjeto("alm_linea", "nom_linea", "cod_linea", "", "", frmArticuloRegistro.cboLinea, g_strConexion, -1)
        Else
            frmLinea.LlenarLinea()
        End If
Salir:
        ' When f_blnError returns True, the pending transaction is rolled back.
        If f_blnError("") Then
            DeshacerTransaccion(g_Transaccion)
        End If
    End Sub
    Private Sub frmLineaRegistro_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        'Para asegurarse que el formulario se cierre bien
        Me.Dispose()
    End Sub
    Private Sub frmLineaRegistro_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Missing images are ignored so the form still opens without its button icons.
        On Error Resume Next
        btnAceptar.Image = frmImg.img.Images("ok")
        btnCancelar.Image = frmImg.img.Images("prohibido")
        On Error GoTo 0
        On Error GoTo Salir


Salir:
        f_blnError("")
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Closes without saving; FormClosed still disposes the form.
    ''' </summary>
    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub
End Class
