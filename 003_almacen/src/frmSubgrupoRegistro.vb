' Adds or renames one row of alm_subgrupo, under the group code held in m_strCodigoGrupo. On
' Accept, btnAceptar_Click checks that the fields are filled and asks the user to confirm. It then
' calls GuardarSubgrupo, which runs an insert or an update in a transaction on the shared
' connection, and closes the form. After that, frmSubgrupo reloads its list, and any error rolls
' back the shared transaction.
Imports SySFunctions.pg
Imports SySFunctions.SqlS


Public Class frmSubgrupoRegistro
    ''' <summary>
    ''' Group code used in both the insert and the WHERE clause of the update; Friend, so other code
    ''' in the assembly can set it before the form is shown.
    ''' </summary>
    Friend m_strCodigoGrupo As String

    Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub

    Private Sub GuardarSubgrupo()
        '///////////////////////////////////////////////////////////////////
        'PROPOSITO      : Guarda el registro en la tabla
        '///////////////////////////////////////////////////////////////////
        Dim blnComp As Boolean = True
        ' With blnComp True, g_blnEditando False matches Case (Not blnComp), which is False, and
        ' inserts; True matches Case blnComp and updates.
        Select Case g_blnEditando
            Case (Not blnComp)

                g_Transaccion = cn.BeginTransaction
                ' Each quote is doubled, so O'Brien becomes O''Brien and stays inside the SQL
                ' literal.
                f_intSQL("INSERT INTO alm_subgrupo (cod_grupo, cod_subgrupo, nom_subgrupo) " & _
                "VALUES('" & Replace(m_strCodigoGrupo, "'", "''") & "','" & Replace(txtCodigo.Text, "'", "''") & "','" & Replace(txtSubgrupo.Text, "'", "''") & "')", cn, g_Transaccion)
                g_Transaccion.Commit()

            Case blnComp

                g_Transaccion = cn.BeginTransaction
                f_intSQL("UPDATE alm_subgrupo SET nom_subgrupo ='" & Replace(txtSubgrupo.Text, "'", "''") & "' " & _
                "WHERE cod_subgrupo = '" & Replace(txtCodigo.Text, "'", "''") & "' and cod_grupo='" & Replace(m_strCodigoGrupo, "'", "''") & "'", cn, g_Transaccion)
                g_Transaccion.Commit()

        End Select

        ' Closing raises FormClosed, which disposes the form.
        Me.Close()

    End Sub

    ''' <summary>
    ''' Checks the fields in order, and the first empty one gets a message; returns True only when
    ''' all three are non-empty.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        If txtGrupo.Text = "" Then
            MsgBox("Debe seleccionar un grupo.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            txtCodigo.Focus()
        ElseIf txtCodigo.Text = "" Then
            MsgBox("Debe ingresar un código de subgrupo.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            txtCodigo.Focus()
        ElseIf txtSubgrupo.Text = "" Then
            MsgBox("Debe ingresar el subgrupo.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            txtSubgrupo.Focus()
        Else
            Return True
        End If

        Return False
    End Function

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        '//////////////////////////////////////////////////////////////////////////////////////////////////////////////////
        'PROPOSITO      : Guarda el subgrupo y actualiza la lista de subgrupos
        '//////////////////////////////////////////////////////////////////////////////////////////////////////////////////

        If f_blnDatosCorrectos() = True Then
            If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, My.Application.Info.ProductName) = MsgBoxResult.No Then Exit Sub
            ' From here on, any run-time error jumps to NotificaError.
            On Error GoTo NotificaError
            GuardarSubgrupo()
            With frmSubgrupo
                ' Calls frmSubgrupo's row-enter handler for column 0 of the current group row, so
                ' its subgroup list reloads after the save.
                .dgvContrato_RowEnter(.dgvGrupo, New System.Windows.Forms.DataGridViewCellEventArgs(0, .dgvGrupo.CurrentRow.Index))
            End With
NotificaError:
            Dim m_strMsg As String = ""
            ' When f_blnError reports an error, the transaction in g_Transaccion is rolled back.
            If f_blnError(m_strMsg) = True Then
                DeshacerTransaccion(g_Transaccion)
            End If
        End If
    End Sub

    Private Sub frmSubgrupoRegistro_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        '/////////////////////////////////////////////////////////////////////////////////////////////////////
        'PROPOSITO: Libera el formulario
        '/////////////////////////////////////////////////////////////////////////////////////////////////////

        Me.Dispose()
    End Sub

    Private Sub frmSubgrupoRegistro_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Resume Next lets the form load even if an image key is not found; GoTo 0 then restores
        ' normal error handling.
        On Error Resume Next
        btnAceptar.Image = frmImg.img.Images("Ok")
        btnCancelar.Image = frmImg.img.Images("Prohibido")
        On Error GoTo 0
    End Sub

End Class
