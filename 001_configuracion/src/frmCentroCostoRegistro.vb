''' <summary>
''' Form that registers a new cost center or renames an existing one. The accept button validates
''' both text boxes and asks for confirmation. GuardarCentroCosto then checks for duplicates and
''' runs an INSERT or UPDATE inside the shared transaction g_Tran, committing and closing the form.
''' The list grid on frmCentroCosto is reloaded afterwards, and the transaction is rolled back when
''' pg.f_blnError reports an error. g_blnEditando is read here but not set.
''' </summary>
Public Class frmCentroCostoRegistro

    Private Sub GuardarCentroCosto()

        Dim Continuar As Boolean = True

        ' False inserts a new row, so both code and name must be unused. True renames the row,
        ' keeping the code as the key.
        Select Case g_blnEditando
            Case False

                ' Single quotes are doubled so text such as a'b stays inside the SQL literal.
                If SqlS.f_blnEncontrado("centro_costo", "cod_centro_costo='" & Replace(txtCodigo.Text, "'", "''") & "' ", "cod_centro_costo", g_strConexion) Then

                    MsgBox("El código del centro de costo ya se encuentra registrado.", vbInformation, My.Application.Info.ProductName)
                    txtCodigo.Focus()

                    Exit Sub
                Else
                    If SqlS.f_blnEncontrado("centro_costo", "nom_centro_costo='" & Replace(Me.txtCentro.Text, "'", "''") & "' ", "nom_centro_costo", g_strConexion) Then

                        MsgBox("El centro de costo ya se encuentra registrado.", vbInformation, My.Application.Info.ProductName)
                        txtCentro.Focus()

                        Exit Sub
                    End If

                    ' The transaction begins only after the duplicate checks pass, so an early
                    ' Exit Sub leaves none open.
                    g_Tran = cn.BeginTransaction()
                    SqlS.f_intSQL("INSERT INTO centro_costo (cod_centro_costo, nom_centro_costo) VALUES('" & Replace(txtCodigo.Text, "'", "''") & "','" & Replace(txtCentro.Text, "'", "''") & "')", cn, g_Tran)
                End If

            Case True

                ' The row's own code is excluded, so saving an unchanged name does not match
                ' itself.
                If SqlS.f_blnEncontrado("centro_costo", "nom_centro_costo='" & Replace(txtCentro.Text, "'", "''") & "' AND cod_centro_costo <> '" & Replace(txtCodigo.Text, "'", "''") & "'", "nom_centro_costo", g_strConexion) Then

                    MsgBox("El centro de costo ya se encuentra registrado con otro código.", vbInformation, Me.Text)
                    txtCentro.Focus()

                    Exit Sub
                End If

                g_Tran = cn.BeginTransaction()
                SqlS.f_intSQL("UPDATE centro_costo SET nom_centro_costo = '" & Replace(txtCentro.Text, "'", "''") & "' WHERE cod_centro_costo = '" & Replace(txtCodigo.Text, "'", "''") & "'", cn, g_Tran)

        End Select


        ' If f_intSQL raises, control jumps to Salir in btnAceptar_Click before this commit.
        g_Tran.Commit()
        Me.Close()

    End Sub

    ''' <summary>
    ''' Returns False by default when either box is empty, after focusing the empty box.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean

        If txtCodigo.Text = "" Then
            MsgBox("Debe ingresar el codigo del centro de costo.", vbInformation, My.Application.Info.ProductName)
            txtCodigo.Focus()
        ElseIf txtCentro.Text = "" Then

            MsgBox("Debe ingresar el nombre del centro de costo.", vbInformation, My.Application.Info.ProductName)
            txtCentro.Focus()

        Else

            Return True
        End If

    End Function

    Private Sub frmCentroCostoRegistro_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed

        Me.Dispose()
    End Sub

    Public Sub frmCentroCostoRegistro_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Missing icons are ignored so loading continues.
        On Error Resume Next
        btnAceptar.Image = My.Resources.Recurso.guardar16
        btnCancelar.Image = My.Resources.Recurso.prohibido16
        On Error GoTo 0


        AddHandler Me.txtCentro.GotFocus, AddressOf pg.GotFocus
        AddHandler Me.txtCentro.LostFocus, AddressOf pg.LostFocus
        AddHandler Me.txtCentro.KeyPress, AddressOf pg.TextoRequerido

        AddHandler Me.txtCodigo.GotFocus, AddressOf pg.GotFocus
        AddHandler Me.txtCodigo.LostFocus, AddressOf pg.LostFocus
        AddHandler Me.txtCodigo.KeyPress, AddressOf pg.TextoRequerido

    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click

        If f_blnDatosCorrectos() = False Then
            Exit Sub
        End If

        ' 4+32 shows Yes/No buttons with a question icon. A result of 7 means No.
        If MsgBox("Desea guardar los cambios realizados?", 4 + 32, My.Application.Info.ProductName) = 7 Then
            Exit Sub
        End If

        On Error GoTo Salir

        GuardarCentroCosto()

        With frmCentroCosto.dgvCentroUtilidad
            ' The row with code '0' is left out of the list.
            .DataSource = SqlS.f_dsDataSet("SELECT * FROM centro_costo WHERE cod_centro_costo <> '0' ORDER BY nom_centro_costo", "centro_costo", cn, Nothing)
            .DataMember = "centro_costo"
        End With

' Reached after both success and error. The rollback runs only when an error is reported.
Salir:

        Dim strError As String = ""
        If pg.f_blnError(strError) Then
            SqlS.DeshacerTransaccion(g_Tran)
        End If
    End Sub
End Class
