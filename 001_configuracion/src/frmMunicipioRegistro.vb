''' <summary>
''' Adds a municipality, or renames one, inside the department held in g_strCodigoDepartamento.
''' btnAceptar checks that both fields are filled and asks for confirmation. It then calls
''' GuardarMunicipio, which rejects duplicates through f_blnEncontrado, runs an INSERT or UPDATE in
''' a transaction on the shared cn, commits and closes the form. After that the department grid on
''' frmMunicipio is reloaded. Runtime errors during the save or reload jump to Error1, where
''' f_blnError's result decides whether g_Tran is rolled back.
''' </summary>
Public Class frmMunicipioRegistro
    ''' <summary>
    ''' Must be set before saving: it limits every duplicate check and the UPDATE, and it prefixes
    ''' the new ide_mun.
    ''' </summary>
    Friend g_strCodigoDepartamento As String

    ''' <summary>
    ''' Doubles single quotes so a value can sit inside a SQL string literal, e.g. O'Neil becomes
    ''' O''Neil.
    ''' </summary>
    Private Function f_strTextoSQL(ByVal strValor As String) As String
        Return Replace(strValor, "'", "''")
    End Function

    ''' <summary>
    ''' New records are checked for a duplicate code and a duplicate name within the current
    ''' department. Edits are checked for the same name under another code of the department.
    ''' Each check exits before BeginTransaction, so a rejected save leaves no transaction open.
    ''' </summary>
    Private Sub GuardarMunicipio()
        Dim blnIntegridadOK As Boolean = True

        Select Case g_blnEditando

            Case False   'NUEVO REGISTRO
                'Valida primero si ya existe el código del municipio
                If f_blnEncontrado("MUNICIPIO", "Cod_Mun ='" & f_strTextoSQL(txtCodigo.Text) & "'" _
                                   & " AND Cod_Dep ='" & f_strTextoSQL(g_strCodigoDepartamento) & "'", "Cod_Mun", g_strConexion) Then
                    MsgBox("El código del municipio ya se encuentra registrado.",
                           MsgBoxStyle.Information, My.Application.Info.ProductName)
                    txtCodigo.Focus()
                    Exit Sub
                End If

                'Valida que el municipio no exista
                If f_blnEncontrado("MUNICIPIO", "Nom_Mun ='" & f_strTextoSQL(txtMunicipio.Text) & "' AND Cod_Dep='" & f_strTextoSQL(g_strCodigoDepartamento) & "'",
                                   "Nom_Mun", g_strConexion) Then
                    MsgBox("El municipio ya se encuentra registrado.",
                           MsgBoxStyle.Information, My.Application.Info.ProductName)
                    txtMunicipio.Focus()
                    Exit Sub
                End If
   
                'Realiza la transacción del registro
                g_Tran = cn.BeginTransaction
                ' ide_mun is the department code joined to the municipality code, e.g. department
                ' "05" with code "001" gives "05001".
                f_intSQL("INSERT INTO MUNICIPIO(ide_mun, Cod_Mun, Nom_Mun, Cod_Dep) " &
                         "VALUES('" & f_strTextoSQL(g_strCodigoDepartamento & txtCodigo.Text) & "','" & f_strTextoSQL(txtCodigo.Text) & "'," &
                                    "'" & f_strTextoSQL(txtMunicipio.Text) & "','" & f_strTextoSQL(g_strCodigoDepartamento) & "')", cn, g_Tran)
            ' Only Nom_Mun changes; the code is part of the WHERE, so this path can't change a
            ' municipality's code.
            Case True 'ACTUALIZAR REGISTRO

                'Valida que el municipio no se encuentre registrado(nombre iguales)
                If f_blnEncontrado("MUNICIPIO", "Nom_Mun='" & f_strTextoSQL(txtMunicipio.Text) & "' AND Cod_Mun <>'" & f_strTextoSQL(txtCodigo.Text) & "' AND Cod_Dep='" & f_strTextoSQL(g_strCodigoDepartamento) & "'", "Nom_Mun", g_strConexion) Then
                    MsgBox("El municipio se encuentra registrado con otro código.",
                           MsgBoxStyle.Information, My.Application.Info.ProductName)
                    txtMunicipio.Focus()
                    Exit Sub
                End If

                'Realiza la transacción del registro
                g_Tran = cn.BeginTransaction
                f_intSQL("UPDATE MUNICIPIO SET Nom_Mun = '" & f_strTextoSQL(txtMunicipio.Text) & "' " &
                         "WHERE cod_mun = '" & f_strTextoSQL(txtCodigo.Text) & "' AND cod_dep = '" & f_strTextoSQL(g_strCodigoDepartamento) & "'", cn, g_Tran)
        End Select

        ' Runs after either branch. If f_intSQL raises, this line is skipped and the error reaches
        ' btnAceptar_Click's Error1 handler.
        g_Tran.Commit()
        ' Closing raises FormClosed, which disposes the form.
        Close()
    End Sub

    ''' <summary>
    ''' Rejects only fully empty text; spaces pass.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        'Valida el código del municipio
        If txtCodigo.Text = "" Then
            MsgBox("Debe ingresar el codigo del municipio.",
                   MsgBoxStyle.Information, My.Application.Info.ProductName)
            txtCodigo.Focus()
            Return False
        End If

        'Valida el nombre
        If txtMunicipio.Text = "" Then
            MsgBox("Debe ingresar el nombre del municipio.",
                   MsgBoxStyle.Information, My.Application.Info.ProductName)
            txtMunicipio.Focus()
            Return False
        End If

        Return True
    End Function

    Private Sub frmMunicipioRegistro_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Dispose()
    End Sub

    Sub frmMunicipioRegistro_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Stops a missing image resource from stopping the load; GoTo 0 then turns normal error
        ' handling back on.
        On Error Resume Next

        btnAceptar.Image = My.Resources.Recurso.guardar16 
        btnCancelar.Image = My.Resources.Recurso.cancelar16 
        On Error GoTo 0

        AddHandler txtMunicipio.GotFocus, AddressOf pg.GotFocus
        AddHandler txtMunicipio.LostFocus, AddressOf pg.LostFocus
        AddHandler txtMunicipio.KeyPress, AddressOf TextoRequerido

        AddHandler txtCodigo.GotFocus, AddressOf pg.GotFocus
        AddHandler txtCodigo.LostFocus, AddressOf pg.LostFocus
        AddHandler txtCodigo.KeyPress, AddressOf TextoRequerido

        ' The department is not edited here; saves use g_strCodigoDepartamento.
        txtDepartamento.Enabled = False

    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        If Not f_blnDatosCorrectos() Then Exit Sub

        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.YesNo + MsgBoxStyle.Question,
                   My.Application.Info.ProductName) = MsgBoxResult.No Then Exit Sub
        ' The handler is set only after confirmation, so it covers GuardarMunicipio and the grid
        ' refresh.
        On Error GoTo Error1

        GuardarMunicipio()
        With frmMunicipio.dgvDepartamento   '--> Grid de la forma menu
            ' Reloads the whole DEPARTAMENTO table into frmMunicipio's grid after each save.
            .DataSource = f_dsDataSet("SELECT * FROM DEPARTAMENTO ", "DEPARTAMENTO", cn, Nothing)
            .DataMember = "DEPARTAMENTO"
        End With

' This label is also reached by falling through after a successful save, so whether a rollback
' happens depends only on f_blnError's result.
Error1:
        Dim strError As String = ""
        If f_blnError(strError) Then
            DeshacerTransaccion(g_Tran)
        End If
    End Sub

End Class
