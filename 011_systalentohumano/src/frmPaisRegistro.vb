Public Class frmPaisRegistro
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Id of the row being edited: it is used to exclude that row from the duplicate checks and as
    ''' the UPDATE key, it is assigned a new value on insert, and it is cleared after every save.
    ''' </summary>
    Friend strIDE As String

    Private Sub frm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Missing image resources are ignored so that the form still loads, and normal error
        ' handling is restored right after.
        On Error Resume Next
        btnGuardar.Image = My.Resources.guardar16
        btnCancelar.Image = My.Resources.cancelar16
        On Error GoTo 0
    End Sub

    Private Sub frm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        MyBase.Dispose()
    End Sub
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' An Exit Function without an assignment returns the Boolean default False, so each failed
    ''' check yields False and only falling through every check reaches the True return.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        Dim blnDatosCorrectos As Boolean = True

        ' Empty fields are checked before any database lookup, and focus goes to the offending
        ' box.
        If txtCodigo.Text = "" Then
            MessageBox.Show("Debe ingresar el código.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            txtCodigo.Focus()
            Exit Function
        ElseIf txtNombre.Text = "" Then
            MessageBox.Show("Debe ingresar el nombre.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            txtNombre.Focus()
            Exit Function
        End If

        Select Case g_blnEditando
            Case False
                ' Single quotes are doubled so the text stays inside the SQL string literal, for
                ' example O'Higgins becomes O''Higgins.
                If f_blnEncontrado("pais", "cod_pais='" & Replace(txtCodigo.Text, "'", "''") & "'", "cod_pais", cn, g_Tran) Then
                    MessageBox.Show("El código que intenta ingresar ya se encuentra almacenado en la base de datos.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                    txtCodigo.Focus()
                    Exit Function
                ElseIf f_blnEncontrado("pais", "nom_pais='" & Replace(txtNombre.Text, "'", "''") & "' ", "nom_pais", g_strConexion) Then
                    MessageBox.Show("El nombre ya se encuentra registrado.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                    txtNombre.Focus()
                    Exit Function
                End If
            ' In edit mode the current row, matched by strIDE, is excluded so that saving a record
            ' unchanged is not reported as a duplicate of itself.
            Case True
                If f_blnEncontrado("pais", "cod_pais='" & Replace(txtCodigo.Text, "'", "''") & "' AND ide_pais<> '" & strIDE & "'", "nom_pais", g_strConexion) Then
                    MessageBox.Show("El código que intenta ingresar ya se encuentra almacenado en la base de datos.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                    txtCodigo.Focus()
                    Exit Function
                ElseIf f_blnEncontrado("pais", "nom_pais='" & Replace(txtNombre.Text, "'", "''") & "' AND cod_pais<> '" & Replace(txtCodigo.Text, "'", "''") & "'AND ide_pais<> '" & strIDE & "'", "nom_pais", g_strConexion) Then
                    MessageBox.Show("El nombre ya se encuentra registrado con otro código.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                    txtNombre.Focus()
                    Exit Function
                End If
        End Select

        Return blnDatosCorrectos
    End Function
    Private Sub GuardarRegistro()
       Dim blnGuardarRegistro As Boolean = True

        ' The id lookup and the write share one transaction, and the catch in btnGuardar_Click
        ' undoes it if either of them throws.
        g_Tran = cn.BeginTransaction()
        Select Case g_blnEditando
            Case False

                ' The new row's id comes from f_strMaximoMas1 on the pais.ide_pais column.
                strIDE = f_strMaximoMas1("pais", "ide_pais", cn, g_Tran)
                f_intSQL("INSERT INTO pais (ide_pais, cod_pais, nom_pais)  VALUES('" & strIDE & "','" & Replace(txtCodigo.Text, "'", "''") & "','" & Replace(txtNombre.Text, "'", "''") & "')", cn, g_Tran)
            Case True
                f_intSQL("UPDATE pais SET cod_pais='" & Replace(txtCodigo.Text, "'", "''") & "', nom_pais='" & Replace(txtNombre.Text, "'", "''") & "' WHERE ide_pais='" & strIDE & "' ", cn, g_Tran)
        End Select
        g_Tran.Commit()
        ' The fields are cleared so a new-mode form is ready for the next entry without reopening.
        strIDE = ""
        txtCodigo.Text = ""
        txtNombre.Text = ""
        MessageBox.Show("Información almacenadas con éxito.", g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

        ' Raises the list form's search handler so that its grid shows the saved row.
        frmPais.btnBuscar_Click(frmPais.btnBuscar, New System.EventArgs())
        ' Edit mode closes after one save, while new mode stays open for further inserts.
        If g_blnEditando = True Then
            Me.Close()
        End If
        txtCodigo.Focus()
    End Sub

    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        Try

            ' Validation runs before the confirmation prompt, so the user is only asked about data
            ' that passed every check.
            If f_blnDatosCorrectos() = False Then
                Exit Sub
            End If

            If MsgBox("Desea guardar los cambios realizados?.", vbYesNo + vbInformation, My.Application.Info.ProductName) = vbNo Then
                Exit Sub
            End If

            GuardarRegistro()


        Catch ex As Exception
            ' Any failure is reported and then the open transaction in g_Tran is passed to
            ' DeshacerTransaccion.
            pg.f_blnError("")
            DeshacerTransaccion(g_Tran)
        End Try
    End Sub
End Class
