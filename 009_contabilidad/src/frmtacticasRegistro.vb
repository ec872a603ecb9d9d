''' <summary>
''' Form for entering a new tactic or editing an existing one, each tied to a strategy picked in a
''' combo box. The constructor fills that combo from the estrategias table. Accepting validates the
''' four fields and asks for confirmation. GuardarDepartamento then inserts or updates the tacticas
''' row inside a transaction on cn, choosing by the shared g_blnEditando flag, commits and disposes
''' the form. The tactic grid on frmestrategias is then reloaded. Rollback of the shared g_Tran is
''' left to the error label.
''' </summary>
Public Class frmtacticasRegistro

    Public Sub New()
        InitializeComponent()
        ' Shows nom_estrategias and keys it by cod_estrategias, sorted by name, excluding the row
        ' whose code is '0'.
        SqlS.LlenarObjeto("estrategias", "nom_estrategias", "cod_estrategias", "cod_estrategias <> '0' ", "nom_estrategias", cboestrategias, g_strConexion, -1)
    End Sub

    Private Function SqlTexto(ByVal valor As String) As String
        ' Doubles each single quote so user text can sit inside the quoted SQL literals built
        ' below, e.g. l'eau becomes l''eau.
        Return Replace(valor, "'", "''")
    End Function

    ''' <summary>
    ''' Checks the fields in a fixed order, focusing the first empty one. Any failing branch falls
    ''' through without Return, so the function yields the Boolean default False.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        If txtCodigo.Text = "" Then
            MsgBox("Debe ingresar el código de la tactica.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            txtCodigo.Focus()
        ElseIf txtdepartamento.Text = "" Then
            MsgBox("Debe ingresar el nombre tactica.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            txtdepartamento.Focus()
        ElseIf txtpais.Text = "" Then
            MsgBox("Debe ingresar el detalle.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            txtpais.Focus()
        ElseIf cboestrategias.Text = "" Then
            MsgBox("Debe seleccionar una Estrategia.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            cboestrategias.Focus()
        Else
            Return True
        End If
    End Function

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        If Not f_blnDatosCorrectos() Then Exit Sub

        ' Answering No leaves the form open with its input untouched.
        If MsgBox("Desea guardar los cambios realizados.", MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Application.Info.ProductName) = MsgBoxResult.No Then Exit Sub
        '---------------------------------------------
        On Error GoTo L0
        '---------------------------------------------
        GuardarDepartamento()
        ' Runs after GuardarDepartamento returns even when it exited early on a duplicate, so the
        ' grid is refreshed either way.
        With frmestrategias.dgvDepartamento
            .DataSource = SqlS.f_dsDataSet("SELECT * FROM tacticas ORDER BY cod_tactica", "tacticas", cn, Nothing)
            .DataMember = "tacticas"
        End With
L0:
        ' Execution also falls into this label on success. The transaction is rolled back only
        ' when pg.f_blnError returns True.
        If pg.f_blnError("") Then
            SqlS.DeshacerTransaccion(g_Tran)
        End If
    End Sub

    Private Sub GuardarDepartamento()
        With Me
            Select Case g_blnEditando
                Case False
                    ' For a new record, the code and then the name must both be unused. Both
                    ' lookups run on g_strConexion before any transaction exists.
                    If SqlS.f_blnEncontrado("tacticas", "cod_tactica='" & SqlTexto(.txtCodigo.Text) & "' ", "Cod_tactica", g_strConexion) Then
                        MsgBox("El código ya se encuentra registrado.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                        .txtCodigo.Focus()
                        Exit Sub
                    End If

                    If SqlS.f_blnEncontrado("tacticas", "nom_tactica='" & SqlTexto(.txtdepartamento.Text) & "' ", "Nom_tactica", g_strConexion) Then
                        MsgBox("La tactica ya se encuentra registrada.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                        .txtdepartamento.Focus()
                        Exit Sub
                    End If

                    ' The transaction starts only after the duplicate checks pass, so the early
                    ' exits above leave no open transaction.
                    g_Tran = cn.BeginTransaction()

                    SqlS.f_intSQL("INSERT INTO tacticas (cod_tactica, nom_estrategias, nom_tactica, det_tactica ) VALUES ( '" & SqlTexto(.txtCodigo.Text) & "','" & SqlTexto(cboestrategias.Text) & "','" & SqlTexto(.txtdepartamento.Text) & "','" & SqlTexto(.txtpais.Text) & "')", cn, g_Tran)
                Case True
                    ' When editing, the name may repeat only on the row with this same code. The
                    ' code is the WHERE key and is never changed.
                    If SqlS.f_blnEncontrado("tacticas", "nom_tactica='" & SqlTexto(.txtdepartamento.Text) & "' AND Cod_tactica <> '" & SqlTexto(.txtCodigo.Text) & "'", "Nom_tactica", g_strConexion) Then
                        MsgBox("La tactica ya se encuentra registrada con otro código.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                        .txtdepartamento.Focus()
                        Exit Sub
                    End If

                    g_Tran = cn.BeginTransaction()

                    SqlS.f_intSQL("UPDATE tacticas SET nom_tactica='" & SqlTexto(.txtdepartamento.Text) & "', det_tactica='" & SqlTexto(.txtpais.Text) & "', nom_estrategias='" & SqlTexto(cboestrategias.Text) & "' WHERE cod_tactica='" & SqlTexto(.txtCodigo.Text) & "'", cn, g_Tran)
            End Select

            ' Both Select branches assign g_Tran before reaching here, so the commit covers either
            ' the insert or the update.
            g_Tran.Commit()

            ' Closing the form is the sign of a successful save. A duplicate exits before this and
            ' keeps it open.
            Dispose()

        End With
    End Sub

    Private Sub frmtacticasRegistro_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Dispose()
    End Sub

    ''' <summary>
    ''' Icon loading runs under Resume Next so a missing resource cannot stop the form from opening.
    ''' Normal error handling is restored before the shared pg focus and keypress handlers are
    ''' attached.
    ''' </summary>
    Private Sub frmtacticasRegistro_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '------------------------------------
        On Error Resume Next
        '------------------------------------
        btnAceptar.Image = My.Resources.Recursos.guardar16
        btnCancelar.Image = My.Resources.Recursos.cancelar16
        '------------------------------------
        On Error GoTo 0
        '------------------------------------
        AddHandler txtCodigo.GotFocus, AddressOf pg.GotFocus
        AddHandler txtCodigo.LostFocus, AddressOf pg.LostFocus
        AddHandler txtCodigo.KeyPress, AddressOf pg.TextoNoRequerido

        AddHandler txtdepartamento.GotFocus, AddressOf pg.GotFocus
        AddHandler txtdepartamento.LostFocus, AddressOf pg.LostFocus
        AddHandler txtdepartamento.KeyPress, AddressOf pg.TextoRequerido
    End Sub

    Private Sub cboestrategias_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboestrategias.SelectedIndexChanged

    End Sub
End Class
