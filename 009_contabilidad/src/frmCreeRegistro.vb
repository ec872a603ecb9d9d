''' <summary>
''' A form that creates or edits one row of CON_impuesto_cree_tabla, holding a code, a name, a rate
''' taken from txtCon and an accounting account code taken from txtDes. Saving validates the input
''' with f_blnDatosCorrectos, uppercases the code and name, asks for confirmation, and then runs an
''' INSERT or an UPDATE inside the shared transaction g_Tran. The shared flag g_blnEditando chooses
''' between new and edit mode. After committing, the form refreshes frmCree by calling its search
''' handler. The account name in txtCue is looked up in Contabilidad from txtDes when the form
''' loads, when txtDes gains focus and on each key press.
''' </summary>
Public Class frmCreeRegistro

    Dim strCodigoContableInteres As String

    Public Sub New()

        ' Llamada necesaria para el Diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub

    ''' <summary>
    ''' Releases the form's resources as soon as it closes.
    ''' </summary>
    Private Sub frmCreeRegistro_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MyBase.Dispose()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Close()
    End Sub

    ''' <summary>
    ''' Doubles single quotes so a value can sit inside a SQL string literal, for example A'B
    ''' becomes A''B.
    ''' </summary>
    Private Function f_strSql(ByVal valor As String) As String
        Return Replace(valor, "'", "''")
    End Function

    ''' <summary>
    ''' Returns True only when every check passes. Each failure shows a message, focuses the
    ''' offending box and leaves the function with the default False.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        Dim ac As Boolean = True
        If txtCod.TextLength = 0 Then
            MsgBox("Digite el código para el comprobante.", MsgBoxStyle.Information, g_strApp)
            txtCod.Focus()
        ElseIf txtNom.TextLength = 0 Then
            MsgBox("Digite el nombre para el comprobante.", MsgBoxStyle.Information, g_strApp)
            txtNom.Focus()
        ElseIf txtCon.TextLength = 0 Then
            MsgBox("Digite el consecutivo para el comprobante.", MsgBoxStyle.Information, g_strApp)
            txtCon.Focus()
        ElseIf f_Val(txtCon.Text) < 0 Then
            MsgBox("El consecutivo no puede ser negativo.", MsgBoxStyle.Information, g_strApp)
            txtCon.Focus()
        Else
            Select Case g_blnEditando
                Case False
                    If SqlS.f_blnEncontrado("CON_impuesto_cree_tabla", "cod_impuesto='" & f_strSql(txtCod.Text.ToUpper) & "'", "cod_impuesto", cn) Then
                        MsgBox("La cuenta ya se encuentra registrada en la base de datos.", MsgBoxStyle.Information, g_strApp)
                        txtCod.Focus()
                        Exit Function
                    ElseIf SqlS.f_blnEncontrado("CON_impuesto_cree_tabla", "nom_impuesto='" & f_strSql(txtNom.Text.ToUpper) & "'", "nom_impuesto", cn) Then
                        MsgBox("EL nombre de la cuanta ya se encuentra registrada en la base de datos.", MsgBoxStyle.Information, g_strApp)
                        txtNom.Focus()
                        Exit Function
                    End If
                ' ac is always True here, so this branch is the edit-mode counterpart of Case
                ' False.
                Case ac
                    ' In edit mode the name may match the row's own code, but no other code. These
                    ' values are compared without uppercasing.
                    If SqlS.f_blnEncontrado("CON_impuesto_cree_tabla", "nom_impuesto='" & f_strSql(txtNom.Text) & "' AND cod_impuesto<>'" & f_strSql(txtCod.Text) & "'", "nom_impuesto", cn) Then
                        MsgBox("EL nombre de la cuanta ya se encuentra registrada en la base de datos con otro código.", MsgBoxStyle.Information, g_strApp)
                        txtNom.Focus()
                        Exit Function
                    End If
            End Select
            ' Reached only when no duplicate check exited early.
            Return True
        End If
    End Function

    Private Sub btnGuardar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnGuardar.Click
        Dim ac As Boolean = True
        If f_blnDatosCorrectos() = False Then Exit Sub

        ' Uppercasing happens after validation, so the stored values match the uppercased keys
        ' checked in new mode.
        txtCod.Text = txtCod.Text.ToUpper
        txtNom.Text = txtNom.Text.ToUpper

        If MsgBox("¿Desea guardar los cambios realizados?.", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp) = MsgBoxResult.No Then Exit Sub
        Try
            pgb.Value = 0
            pgb.Maximum = 100
            pgb.Visible = True
            ' The transaction opens before the account checks below, so each early exit must roll
            ' it back through DeshacerTransaccion.
            g_Tran = cn.BeginTransaction

            pgb.Value = 40
            ' The text in txtCon becomes the rate stored in por_tarifa.
            Dim _Tarifa As Double = f_Val(txtCon.Text)
            Select Case g_blnEditando
                Case False
                    ' New mode rejects the account when txtCue holds a single space and txtCon is
                    ' not a single space. The lookups below set txtCue to a space when txtDes is a
                    ' space.
                    If ((txtCue.Text = " ") And (Not (txtCon.Text = " "))) Then
                        MsgBox("La cuenta Contable no es valida")
                        pgb.Visible = False
                        SqlS.DeshacerTransaccion(g_Tran)
                        Exit Sub

                    Else
                        ' The stored account is the code in txtDes, while txtCue only shows its
                        ' name.
                        SqlS.f_intSQL("INSERT INTO CON_impuesto_cree_tabla (cod_impuesto, nom_impuesto, por_tarifa, cod_cuenta_contable) " &
                            "VALUES('" & f_strSql(txtCod.Text) & "','" & f_strSql(txtNom.Text) & "','" & f_Str(_Tarifa) & "','" & f_strSql(txtDes.Text) & "');", cn, g_Tran)
                    End If
                Case ac
                    If (txtCue.Text = "") And (Not (txtCon.Text = "")) Then
                        MsgBox("La cuenta Contable no es valida")
                        pgb.Visible = False
                        SqlS.DeshacerTransaccion(g_Tran)
                        Exit Sub
                    Else
                        ' The row is matched on cod_impuesto, so the code itself cannot be changed
                        ' through an edit.
                        SqlS.f_intSQL("UPDATE CON_impuesto_cree_tabla SET nom_impuesto='" & f_strSql(txtNom.Text) &
                                   "',por_tarifa='" & f_Str(_Tarifa) & "', cod_cuenta_contable='" & f_strSql(txtDes.Text) &
                                   "' WHERE cod_impuesto='" & f_strSql(txtCod.Text) & "';", cn, g_Tran)
                    End If
            End Select
            pgb.Value = 100
            g_Tran.Commit()
            pgb.Visible = False
            ' Calls frmCree's search handler directly so its listing shows the saved row.
            frmCree.btnBuscar_Click(Nothing, Nothing)

            MsgBox("Información almacenada con éxito.", MsgBoxStyle.Information, g_strApp)
            ' Edit mode ends the form, while new mode clears the fields for the next entry.
            If g_blnEditando Then
                Close()
            Else
                txtCod.Text = String.Empty
                txtCon.Text = String.Empty
                txtDes.Text = String.Empty
                txtNom.Text = String.Empty
                txtCod.Focus()
            End If
        Catch ex As Exception
            Dim strTextoError As String = ""
            ' The progress bar is hidden and the transaction rolled back only when f_blnError
            ' returns True.
            If f_blnError(strTextoError) Then
                pgb.Visible = False
                SqlS.DeshacerTransaccion(g_Tran)
            End If
        End Try
    End Sub

    Private Sub frmcreeRegistro_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' Any error in the image loading or the lookup below is skipped, and execution continues
        ' with the next statement.
        On Error Resume Next

        btnGuardar.Image = frmImg.img.Images.Item("guardar")
        btnCancelar.Image = frmImg.img.Images.Item("cerrar")

        If txtDes.Text = " " Then
            txtCue.Text = " "
        End If

        ' Fetches the name of the account whose cod_cue equals txtDes and whose rec_mov is 'S'.
        ' When no row matches, txtCue keeps its current text.
        Dim _Cuenta As DataTable = SqlS.f_dtDataTable("SELECT nom_cue FROM Contabilidad WHERE cod_cue ='" & f_strSql(txtDes.Text) & "' AND rec_mov ='S'", g_strConexion)
        If _Cuenta.Rows.Count = 0 Then
            Return
        End If
        txtCue.Text = CStr(_Cuenta.Rows(0)("nom_cue"))
    End Sub
    Private Sub btnArt_Click(sender As Object, e As EventArgs) Handles btnArt.Click
        ' The Tag tells the selection dialog which form opened it. After OK, focusing txtDes fires
        ' its Enter handler, which repeats the name lookup.
        frmSelCueContabilidad.Tag = "frmCreeRegistro"
        If frmSelCueContabilidad.ShowDialog() = DialogResult.OK Then
            txtDes.Focus()
        End If
    End Sub

    Private Sub GroupBox1_Enter(sender As Object, e As EventArgs) Handles GroupBox1.Enter

    End Sub

    Private Sub txtCue_TextChanged(sender As Object, e As EventArgs) Handles txtCue.TextChanged


    End Sub

    ''' <summary>
    ''' Repeats the load-time lookup each time txtDes receives focus.
    ''' </summary>
    Private Sub txtDes_Enter(sender As Object, e As EventArgs) Handles txtDes.Enter
        If txtDes.Text = " " Then
            txtCue.Text = " "
        End If

        Dim _Cuenta As DataTable = SqlS.f_dtDataTable("SELECT nom_cue FROM Contabilidad WHERE cod_cue ='" & f_strSql(txtDes.Text) & "' AND rec_mov ='S'", g_strConexion)
        If _Cuenta.Rows.Count = 0 Then
            Return
        End If
        txtCue.Text = CStr(_Cuenta.Rows(0)("nom_cue"))
    End Sub

    ''' <summary>
    ''' KeyPress fires before the typed character reaches Text, so this lookup uses the contents as
    ''' they were before the keystroke.
    ''' </summary>
    Private Sub txtDes_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDes.KeyPress
        If txtDes.Text = " " Then
            txtCue.Text = " "
        End If

        Dim _Cuenta As DataTable = SqlS.f_dtDataTable("SELECT nom_cue FROM Contabilidad WHERE cod_cue ='" & f_strSql(txtDes.Text) & "' AND rec_mov ='S'", g_strConexion)
        If _Cuenta.Rows.Count = 0 Then
            Return
        End If
        txtCue.Text = CStr(_Cuenta.Rows(0)("nom_cue"))

    End Sub

    Private Sub txtDes_TextChanged(sender As Object, e As EventArgs) Handles txtDes.TextChanged

    End Sub


End Class
