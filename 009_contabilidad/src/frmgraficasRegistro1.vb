' Edits and saves one row of the graficas table from a Windows form. Loading the form reads the
' row whose cod_informe matches txtCodigo and enables or disables the monthly fields from its TIPO
' and code. Accepting validates the required boxes, asks for confirmation, then inserts or updates
' the row inside a transaction on cn, commits, and refreshes the grid on frmgraficas. The global
' g_blnEditando chooses between insert and update, so the caller must set it, and fill txtCodigo,
' before showing the form.
Imports System
Imports System.Data
Imports System.Windows.Forms

Public Class frmgraficasRegistro1

    ''' <summary>
    ''' Doubles each single quote so a value can sit inside a quoted SQL literal without ending it;
    ''' for example, O'Neil becomes O''Neil.
    ''' </summary>
    Private Function f_strTexto(ByVal strValor As String) As String
        Return Replace(strValor, "'", "''")
    End Function

    ''' <summary>
    ''' Checks the code, name and value boxes in that order and focuses the first empty one. Exit
    ''' Function leaves the default return of False, so True comes back only when all three hold
    ''' text.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        If txtCodigo.Text = "" Then
            MsgBox("Debe ingresar el código del informe.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            txtCodigo.Focus()
            Exit Function
        End If
        If txtDepartamento.Text = "" Then
            MsgBox("Debe ingresar el nombre del informe.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            txtDepartamento.Focus()
            Exit Function
        End If
        If txtpais.Text = "" Then
            MsgBox("Debe ingresar el valor del informe.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            txtpais.Focus()
            Exit Function
        End If
        Return True
    End Function
    ''' <summary>
    ''' The guard and the confirmation both leave before error trapping starts. The errorHandler
    ''' label is also reached after a normal save, so the check below runs on every path.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        If f_blnDatosCorrectos() = False Then Exit Sub
        If MsgBox("Desea guardar los cambios realizados.", MsgBoxStyle.YesNo + _
                             MsgBoxStyle.Question, My.Application.Info.ProductName) = MsgBoxResult.No Then Exit Sub
        On Error GoTo errorHandler
        ' When a duplicate is found, this returns without saving and without disposing the form,
        ' but the grid below is still reloaded.
        GuardarDepartamento()
        ' Rebinds the list form's grid to a fresh query ordered by code, so the new or changed row
        ' shows.
        With frmgraficas.dgvDepartamento
            .DataSource = SqlS.f_dsDataSet("SELECT * FROM graficas ORDER BY cod_informe", "graficas", cn)
            .DataMember = "graficas"
        End With
errorHandler:
        ' If the check reports an error, the open transaction g_Tran is rolled back through SqlS.
        If pg.f_blnError() = True Then SqlS.DeshacerTransaccion(g_Tran)
    End Sub

    ''' <summary>
    ''' Runs the insert or update and commits. The duplicate lookups use g_strConexion, not the
    ''' transaction on cn, so they only see committed rows.
    ''' </summary>
    Private Sub GuardarDepartamento()
        ' Always True, so the second Case matches g_blnEditando = True: False inserts and True
        ' updates.
        Dim g_blnNuevoDeptoError As Boolean = True
        Select Case g_blnEditando
            Case False
                ' A new row must not reuse an existing code or an existing name. Each rejection
                ' focuses the offending box and leaves before any transaction begins.
                If SqlS.f_blnEncontrado("graficas", "cod_informe='" & f_strTexto(txtCodigo.Text) & "' ", "Cod_informe", g_strConexion) = True Then
                    MsgBox("El código ya se encuentra registrado.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                    txtCodigo.Focus()
                    Exit Sub
                End If
                If SqlS.f_blnEncontrado("graficas", "nom_informe='" & f_strTexto(txtDepartamento.Text) & "' ", "Nom_informe", g_strConexion) = True Then
                    MsgBox("El Informe ya se encuentra registrado.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                    txtDepartamento.Focus()
                    Exit Sub
                End If
                g_Tran = cn.BeginTransaction()
                ' An insert writes only code, value and name. The monthly, detail, weight and
                ' responsible columns are filled later by the update branch.
                SqlS.f_intSQL("INSERT INTO graficas (cod_informe, val_informe, nom_informe) VALUES ( '" _
                                    & f_strTexto(txtCodigo.Text) & "','" _
                                    & f_strTexto(txtpais.Text) & "','" _
                                    & f_strTexto(txtDepartamento.Text) & "')", cn, g_Tran)

            Case g_blnNuevoDeptoError
                ' When editing, the name may stay the same, but no other code may hold it. For
                ' example, renaming code 05 to a name already held by code 07 is refused.
                If SqlS.f_blnEncontrado("graficas", "nom_informe='" & f_strTexto(txtDepartamento.Text) & "' AND cod_informe <> '" & f_strTexto(txtCodigo.Text) & "'", "cod_informe", g_strConexion) = True Then
                    MsgBox("El informe ya se encuentra registrado con otro código.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                    txtDepartamento.Focus()
                    Exit Sub
                End If
                g_Tran = cn.BeginTransaction()
                ' The code is the key and is only used in WHERE, so it cannot be changed here.
                ' Every monthly base and goal field is written back as text.
                SqlS.f_intSQL("UPDATE graficas SET nom_informe='" & f_strTexto(txtDepartamento.Text) & "', val_informe='" & f_strTexto(txtpais.Text) & "', detalle='" & f_strTexto(txtdetalle.Text) & "', base_enero='" & f_strTexto(txtbase_enero.Text) & "', meta_enero='" & f_strTexto(txtmeta_enero.Text) & "', base_febrero='" & f_strTexto(txtbase_febrero.Text) & "', meta_febrero='" & f_strTexto(txtmeta_febrero.Text) & "', base_marzo='" & f_strTexto(txtbase_marzo.Text) & "', meta_marzo='" & f_strTexto(txtmeta_marzo.Text) & "', base_abril='" & f_strTexto(txtbase_abril.Text) & "', meta_abril='" & f_strTexto(txtmeta_abril.Text) & "', base_mayo='" & f_strTexto(txtbase_mayo.Text) & "', meta_mayo='" & f_strTexto(txtmeta_mayo.Text) & "', base_junio='" & f_strTexto(txtbase_junio.Text) & "', meta_junio='" & f_strTexto(txtmeta_junio.Text) & "', base_julio='" & f_strTexto(txtbase_julio.Text) & "', meta_julio='" & f_strTexto(txtmeta_julio.Text) & "', base_agosto='" & f_strTexto(txtbase_agosto.Text) & "', meta_agosto='" & f_strTexto(txtmeta_agosto.Text) & "', base_septiembre='" & f_strTexto(txtbase_septiembre.Text) & "', meta_septiembre='" & f_strTexto(txtmeta_septiembre.Text) & "', base_octubre='" & f_strTexto(txtbase_octubre.Text) & "', meta_octubre='" & f_strTexto(txtmeta_octubre.Text) & "', base_noviembre='" & f_strTexto(txtbase_noviembre.Text) & "', meta_noviembre='" & f_strTexto(txtmeta_noviembre.Text) & "', base_diciembre='" & f_strTexto(txtbase_diciembre.Text) & "', porcentaje='" & f_strTexto(txtpeso.Text) & "', responsable='" & f_strTexto(txtresponsable.Text) & "', meta_diciembre='" & f_strTexto(txtmeta_diciembre.Text) & "' WHERE cod_informe='" & f_strTexto(txtCodigo.Text) & "'", cn, g_Tran)


        End Select
        ' Reached only after one of the two branches has started g_Tran; the early returns above
        ' skip it.
        g_Tran.Commit()
        ' Closes the form once the save is committed.
        MyBase.Dispose()
    End Sub

    Private Sub frmgraficasRegistro1_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MyBase.Dispose()
    End Sub

    Private Sub frmgraficasRegistro1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Missing button images do not stop the load. Trapping is switched off again right after,
        ' so later failures raise normally.
        On Error Resume Next
        btnAceptar.Image = My.Resources.guardar16
        btnCancelar.Image = My.Resources.cancelar16
        On Error GoTo 0
        
        ' The code and name boxes share focus and keypress handlers from pg. The code box gets
        ' TextoNoRequerido and the name box gets TextoRequerido.
        AddHandler txtCodigo.GotFocus, AddressOf pg.GotFocus
        AddHandler txtCodigo.LostFocus, AddressOf pg.LostFocus
        AddHandler txtCodigo.KeyPress, AddressOf pg.TextoNoRequerido
        AddHandler txtDepartamento.GotFocus, AddressOf pg.GotFocus
        AddHandler txtDepartamento.LostFocus, AddressOf pg.LostFocus
        AddHandler txtDepartamento.KeyPress, AddressOf pg.TextoRequerido


        Dim dt As DataTable
        ' Expects a row for the current code. With no match, Rows(0) raises an exception because
        ' error trapping is off.
        dt = SqlS.f_dtDataTable("SELECT * FROM graficas WHERE cod_informe='" + f_strTexto(txtCodigo.Text) + "'", g_strConexion)
        ' For TIPO "M", the value box and every monthly base and goal box are locked.
        If dt.Rows(0)("TIPO") = "M" Then
            txtpais.Enabled = False
            txtbase_marzo.Enabled = False
            txtmeta_marzo.Enabled = False
            txtbase_febrero.Enabled = False
            txtmeta_febrero.Enabled = False
            txtbase_enero.Enabled = False
            txtmeta_enero.Enabled = False
            txtbase_abril.Enabled = False
            txtmeta_abril.Enabled = False
            txtbase_mayo.Enabled = False
            txtmeta_mayo.Enabled = False
            txtbase_junio.Enabled = False
            txtmeta_junio.Enabled = False
            txtbase_julio.Enabled = False
            txtmeta_julio.Enabled = False
            txtbase_agosto.Enabled = False
            txtmeta_agosto.Enabled = False
            txtbase_septiembre.Enabled = False
            txtmeta_septiembre.Enabled = False
            txtbase_octubre.Enabled = False
            txtmeta_octubre.Enabled = False
            txtbase_noviembre.Enabled = False
            txtmeta_noviembre.Enabled = False
            txtbase_diciembre.Enabled = False
            txtmeta_diciembre.Enabled = False
        End If
        ' Runs after the TIPO check, so it overrides it. A TIPO "M" row with code "13" ends with
        ' every box enabled, including the monthly valor boxes.
        If dt.Rows(0)("cod_informe") = "06" Or dt.Rows(0)("cod_informe") = "13" Or dt.Rows(0)("cod_informe") = "23" Or dt.Rows(0)("cod_informe") = "181" Then
            txtpais.Enabled = True
            txtbase_marzo.Enabled = True
            txtmeta_marzo.Enabled = True
            txtvalor_marzo.Enabled = True
            txtbase_febrero.Enabled = True
            txtmeta_febrero.Enabled = True
            txtvalor_febrero.Enabled = True
            txtbase_enero.Enabled = True
            txtmeta_enero.Enabled = True
            txtvalor_enero.Enabled = True
            txtbase_abril.Enabled = True
            txtmeta_abril.Enabled = True
            txtvalor_abril.Enabled = True
            txtbase_mayo.Enabled = True
            txtmeta_mayo.Enabled = True
            txtvalor_mayo.Enabled = True
            txtbase_junio.Enabled = True
            txtmeta_junio.Enabled = True
            txtvalor_junio.Enabled = True
            txtbase_julio.Enabled = True
            txtmeta_julio.Enabled = True
            txtvalor_julio.Enabled = True
            txtbase_agosto.Enabled = True
            txtmeta_agosto.Enabled = True
            txtvalor_agosto.Enabled = True
            txtbase_septiembre.Enabled = True
            txtmeta_septiembre.Enabled = True
            txtvalor_septiembre.Enabled = True
            txtbase_octubre.Enabled = True
            txtmeta_octubre.Enabled = True
            txtvalor_octubre.Enabled = True
            txtbase_noviembre.Enabled = True
            txtmeta_noviembre.Enabled = True
            txtvalor_noviembre.Enabled = True
            txtbase_diciembre.Enabled = True
            txtmeta_diciembre.Enabled = True
            txtvalor_diciembre.Enabled = True
        End If
    End Sub
End Class
