''' <summary>
''' Registers a new user account: it validates the entry boxes, asks for confirmation, then inserts
''' the user row and one permission row per option inside one transaction. f_blnDatosCorrectos gates
''' btnAceptar_Click, which after the commit adds the user as a node in frmUsuario's tree, refreshes
''' its count label and clears the boxes for another entry. Any runtime error in that click jumps to
''' a handler that may roll the transaction back.
''' </summary>
Public Class frmUsuarioRegistro

    Private Sub frmUsuarioRegistro_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frmUsuarioRegistro_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Image assignment errors are ignored so the form still loads; On Error GoTo 0 then
        ' restores normal error handling.
        On Error Resume Next
        btnAceptar.Image = My.Resources.guardar
        btnCancelar.Image = My.Resources.cancelar
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' At the first failing check this shows a message, focuses that box and leaves the If, so the
    ''' function returns the default False; only the Else branch returns True.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        If txtUsuario.Text = "" Then
            MsgBox("Debe ingresar el nombre del nuevo usuario.", 64 + 0, g_strApp)
            txtUsuario.Focus()
        ElseIf txtNombreCompleto.Text = "" Then
            MsgBox("Debe ingresar el nombre completo del nuevo usuario.", 64 + 0, g_strApp)
            txtNombreCompleto.Focus()
        ElseIf txtContraseña.Text = "" Then
            MsgBox("Debe ingresar la contraseña del nuevo usuario.", 64 + 0, g_strApp)
            txtContraseña.Focus()
        ElseIf txtConfirmarContraseña.Text = "" Then
            MsgBox("Debe ingresar la confirmación de la contraseña del nuevo usuario.", 64 + 0, g_strApp)
            txtConfirmarContraseña.Focus()
        ElseIf txtContraseña.Text <> txtConfirmarContraseña.Text Then
            MsgBox("La contraseña no coincide.", 64 + 0, g_strApp)
            txtContraseña.Focus()
        ElseIf f_blnEncontrado("seg_usuario", "lower(nom_usuario)='" & (txtUsuario.Text).ToLower.Replace("'", "''") & "'", "nom_usuario", g_strConexion) Then
            MsgBox("El nombre de usuario ya se encuentra registrado.", 64 + 0, g_strApp)
            txtUsuario.Focus()
        Else
            Return (True)
        End If
    End Function

    Private Sub btnAceptar_Click(sender As System.Object, e As System.EventArgs) Handles btnAceptar.Click
        Dim dttPrograma As DataTable
        Dim drwPrograma As DataRow
        Dim intCol As Integer

        On Error GoTo fallo

        If Not f_blnDatosCorrectos() Then Exit Sub
        If MsgBox("¿Desea crear el usuario: " & Trim(txtUsuario.Text) & "?", 68 + 0, g_strApp) = MsgBoxResult.No Then Exit Sub

        dttPrograma = f_dtDataTable("SELECT * FROM seg_opcion", g_strConexion)
        ' Options are read before the transaction starts; each one gets a permission row below.
        g_Tran = cn.BeginTransaction
        ' This one id is reused for the user row, every permission row and the tree node key.
        Dim g_strCodigo As String = f_strMaximoMas1("seg_usuario", "ide_usuario", g_strConexion)
        ' New accounts start with adm_usuario 'N' and usuario_activo 'S'.
        SqlS.f_intSQL("INSERT INTO seg_usuario(ide_usuario, nom_usuario, nom_completo, con_usuario, adm_usuario, usuario_activo) VALUES('" & g_strCodigo & "','" & txtUsuario.Text.Replace("'", "''") & "','" & txtNombreCompleto.Text.Replace("'", "''") & "','" & pg.MD5(txtContraseña.Text) & "','N','S')", cn, g_Tran)
        For intCol = 0 To dttPrograma.Rows.Count - 1
            drwPrograma = dttPrograma.Rows(intCol)

            ' All four permission flags are 'N'; with 3 options this issues 3 inserts after the
            ' user insert.
            SqlS.f_intSQL("INSERT INTO seg_permiso(ide_usuario, Ide_Opcion, per_select, per_insert, per_update, per_delete) VALUES('" & g_strCodigo & "','" & drwPrograma("ide_opcion") & "','" & "N','" & "N','" & "N','" & "N')", cn, g_Tran)
            drwPrograma = Nothing
        Next
        ' An error in any insert jumps to fallo before this commit.
        g_Tran.Commit()

        pg.dtCerrar(dttPrograma)

        With frmUsuario
            .LlenarPrograma(.tvwUsuario.Nodes.Add(g_strCodigo, txtUsuario.Text, "usuario", "usuariochec"))
            .lblUsuarios.Text = "Usuarios: " & .tvwUsuario.Nodes.Count
        End With

        txtUsuario.Text = ""
        txtNombreCompleto.Text = ""
        txtContraseña.Text = ""
        txtConfirmarContraseña.Text = ""
        txtUsuario.Focus()

        Exit Sub

fallo:
        Dim strError As String = ""
        ' The rollback runs only when pg.f_blnError returns True.
        If pg.f_blnError(strError) Then
            DeshacerTransaccion(g_Tran)
        End If
    End Sub

    Private Sub btnCancelar_Click(sender As System.Object, e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

End Class
