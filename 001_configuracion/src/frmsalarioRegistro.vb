''' <summary>
''' Registers or edits a minimum-salary row (code, year, value) in nom_salario_minimo, choosing
''' insert or update from the shared Variables.g_blnEditando flag. On accept, the input is checked
''' for blanks and the user confirms. Guardarsalario then runs duplicate checks through
''' SqlS.f_blnEncontrado and writes inside a transaction on the shared Variables.cn, kept in
''' Variables.g_Tran. After the save, the grid on frmsalario is reloaded, and errors raised during
''' the save reach a handler that may roll the transaction back.
''' </summary>
Public Class frmsalarioRegistro
    'Datos:  Requeridos:
    'Variables.g_blnEditando

#Region " Metodos Privados "

    Private Sub Guardarsalario()
        'Variables
        Dim e As Boolean = True

        ' False means a new row: the code must be unused and the year must not already exist in
        ' the table.
        Select Case Variables.g_blnEditando
            Case False
                'Si no existe código y no existe el año: Insert
                If SqlS.f_blnEncontrado("nom_salario_minimo", "ide_salario_minimo='" & Replace(txtCodigo.Text, "'", "''") & "' ", "ide_salario_minimo", Variables.g_strConexion) Then
                    MsgBox("El código del salario ya se encuentra registrado.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                    txtCodigo.Focus()
                    Exit Sub
                Else
                    ' txtCargo holds the year, and a year may appear only once, so a second salary
                    ' for the same year is refused even with a new code.
                    If SqlS.f_blnEncontrado("nom_salario_minimo", "año_salario_minimo='" & Replace(txtCargo.Text, "'", "''") & "' ", "año_salario_minimo", Variables.g_strConexion) Then
                        MsgBox("El año ya se encuentra registrada.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                        txtCargo.Focus()
                        Exit Sub
                    Else
                        ' The transaction starts only after all checks pass, so each early Exit
                        ' Sub above leaves no transaction open.
                        Variables.g_Tran = Variables.cn.BeginTransaction()
                        ' Single quotes are doubled, e.g. O'Neil becomes 'O''Neil', so each quoted
                        ' value stays intact.
                        SqlS.f_intSQL("INSERT INTO nom_salario_minimo(ide_salario_minimo, año_salario_minimo, val_salario_minimo) VALUES('" & Replace(txtCodigo.Text, "'", "''") & "','" & Replace(txtCargo.Text, "'", "''") & "','" & Replace(txtnivel.Text, "'", "''") & "')", Variables.cn, Variables.g_Tran)
                    End If
                End If

            Case True
                'Si el año no está registrado con otro código: Update
                If SqlS.f_blnEncontrado("nom_salario_minimo", "año_salario_minimo='" & Replace(txtCargo.Text, "'", "''") & "' AND ide_salario_minimo <> '" & Replace(txtCodigo.Text, "'", "''") & "'", "val_salario_minimo", Variables.g_strConexion) Then
                    MsgBox("El salario ya se encuentra registrada con otro código.", MsgBoxStyle.Information, Me.Text)
                    txtCargo.Focus()
                    Exit Sub

                Else

                    Variables.g_Tran = Variables.cn.BeginTransaction()

                    SqlS.f_intSQL("UPDATE nom_salario_minimo " _
               & "SET año_salario_minimo = " & "'" & Replace(txtCargo.Text, "'", "''") & "'" _
                              & ", val_salario_minimo = '" & Replace(txtnivel.Text, "'", "''") & "'" _
                               & " WHERE ide_salario_minimo = '" & Replace(txtCodigo.Text, "'", "''") & "'", Variables.cn, Variables.g_Tran)

                End If
        End Select

        ' Reached only after one of the two writes; if a write raises an error, control jumps to
        ' the caller's handler and Commit is skipped.
        Variables.g_Tran.Commit()

        ' Closing fires FormClosed, which disposes this form.
        Close()

    End Sub

    ''' <summary>
    ''' Each Exit Function leaves the Boolean result at its default of False, after warning the user
    ''' and focusing the empty box.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        'Descripcion:   Verifica los datos que fueron entrados correctamente

        'Si ha entrado todos los datos correctamente, retornará True. Caso contrario retornará False.

        'Verificar Código del salario:
        If txtCodigo.Text = "" Then
            MsgBox("Debe ingresar el código del salario.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            txtCodigo.Focus()
            Exit Function
        End If

        'Verificar Año del salario:
        If txtCargo.Text = "" Then
            MsgBox("Debe ingresar el año del salario.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            txtCargo.Focus()
            Exit Function
        End If

        'Verificar Valor del salario:
        If txtnivel.Text = "" Then
            MsgBox("Debe ingresar el valor del salario.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            txtnivel.Focus()
            Exit Function
        End If


        Return True

    End Function

#End Region
#Region "Botones"

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
                                                                                        btnAceptar.Click

        If Me.f_blnDatosCorrectos = False Then Exit Sub

        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Application.Info.ProductName) = MsgBoxResult.No Then Exit Sub

        ' The handler covers only the save and the grid refresh; validation and the prompt run
        ' before it is armed.
        On Error GoTo ErrBtnAceptar

        'Guardar salario:
        Guardarsalario()

        'Actualizar listado de salarios en la forma que lo mostró( frmsalario ).
        With frmsalario.dgvsalario
            ' The whole table is reloaded, sorted by code, so the new or edited row shows on
            ' frmsalario.
            .DataSource = SqlS.f_dsDataSet("SELECT * FROM nom_salario_minimo ORDER BY ide_salario_minimo", "nom_salario_minimo", Variables.cn, Nothing)
            .DataMember = "nom_salario_minimo"
        End With

        ' Keeps the normal path from falling into the error handler.
        Exit Sub

ErrBtnAceptar:
        Dim i As String = ""
        ' The transaction in Variables.g_Tran is undone only when pg.f_blnError returns True.
        If pg.f_blnError(i) Then
            SqlS.DeshacerTransaccion(Variables.g_Tran)
        End If

    End Sub

#End Region
#Region "Metodos Forma frmsalario"

    Private Sub frmsalarioRegistro_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dispose()
    End Sub

#End Region
#Region "Load-Close"

    Public Sub frmsalarioRegistro_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Missing image resources are ignored so the form still loads, and On Error GoTo 0 then
        ' restores normal error raising.
        On Error Resume Next
        btnAceptar.Image = My.Resources.Recurso.guardar16
        btnCancelar.Image = My.Resources.Recurso.cancelar16
        On Error GoTo 0

        'Metodos GotFocus y LostFocus para los TextBox.
        AddHandler txtCargo.GotFocus, AddressOf pg.GotFocus
        AddHandler txtCargo.LostFocus, AddressOf pg.LostFocus

        'Metodos para validar datos de entrada en los TextBox.
        AddHandler txtCargo.KeyPress, AddressOf pg.TextoRequerido

        AddHandler txtCodigo.GotFocus, AddressOf pg.GotFocus
        AddHandler txtCodigo.LostFocus, AddressOf pg.LostFocus
        ' The code box gets EnteroRequerido, the year box gets TextoRequerido, and txtnivel gets
        ' no handlers here.
        AddHandler txtCodigo.KeyPress, AddressOf pg.EnteroRequerido
    End Sub

#End Region

End Class
