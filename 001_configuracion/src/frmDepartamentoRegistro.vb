' A dialog that creates or edits a department row (code, name, country id) in the departamento
' table. Accept validates the three boxes, asks for confirmation, and then calls
' GuardarDepartamento. That method picks insert or update from the shared g_blnEditando flag,
' rejects duplicates, writes through the shared connection cn inside g_Tran, commits and closes.
' The caller then reloads the grid on frmDepartamento.
Imports System.Data.SqlClient

Public Class frmDepartamentoRegistro
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Checks code, name and country in that order and stops at the first empty box, focusing it.
    ''' Only "" is rejected, so text made only of spaces passes.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean

        If txtCodigo.Text = "" Then
            MsgBox("Debe ingresar el código del departamento.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            txtCodigo.Focus()
            Return False
        ElseIf txtDepartamento.Text = "" Then
            MsgBox("Debe ingresar el nombre del departamento.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            txtDepartamento.Focus()
            Return False
        ElseIf txtpais.Text = "" Then
            MsgBox("Debe ingresar el codigo del pais.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            txtpais.Focus()
            Return False
        Else
            Return True
        End If

    End Function

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click

        'Antes de guardar validmos que los datos esten bien
        If f_blnDatosCorrectos() = False Then
            Exit Sub
        End If

        'Preguntamos si desea guardar los cambios

        If MsgBox("Desea guardar los cambios realizados.", MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Application.Info.ProductName) = vbNo Then
            Exit Sub
        End If

        ' From here runtime errors jump to ManejadorErrores. The validation and confirmation exits
        ' above never reach it.
        On Error GoTo ManejadorErrores


        GuardarDepartamento()

        ' Reloads the parent grid sorted by name so the saved row shows. This also runs when
        ' GuardarDepartamento returned early on a duplicate.
        With frmDepartamento.dgvDepartamento
            .DataSource = SqlS.f_dsDataSet("SELECT * FROM departamento ORDER BY nom_dep", "departamento", cn, Nothing)
            .DataMember = "departamento"
        End With

' This label is reached both by an error jump and by normal fall-through, so pg.f_blnError decides
' whether the transaction is rolled back.
ManejadorErrores:
        Dim strError As String = ""
        If pg.f_blnError(strError) Then
            SqlS.DeshacerTransaccion(g_Tran)
        End If

    End Sub

    ''' <summary>
    ''' Duplicate checks query through g_strConexion outside the transaction, and only the write
    ''' itself uses cn and g_Tran.
    ''' </summary>
    Private Sub GuardarDepartamento()
        Dim blnGuardar As Boolean = True


        Select Case g_blnEditando
            Case False   'Nueva entrada

                ' Single quotes are doubled, so O'X becomes 'O''X' inside the SQL literal.
                If SqlS.f_blnEncontrado("departamento", "cod_dep='" & Replace(txtCodigo.Text, "'", "''") & "' ", "Cod_Dep", g_strConexion) Then
                    MsgBox("El código ya se encuentra registrado.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                    txtCodigo.Focus()
                    Exit Sub
                End If

                If SqlS.f_blnEncontrado("departamento", "nom_dep='" & Replace(txtDepartamento.Text, "'", "''") & "' ", "Nom_Dep", g_strConexion) Then
                    MsgBox("El departamento ya se encuentra registrado.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                    txtDepartamento.Focus()
                    Exit Sub
                End If

                g_Tran = cn.BeginTransaction
                SqlS.f_intSQL("INSERT INTO departamento (cod_dep, ide_pais, nom_dep) VALUES ( '" & Replace(txtCodigo.Text, "'", "''") & "','" & Replace(txtpais.Text, "'", "''") & "','" & Replace(txtDepartamento.Text, "'", "''") & "')", cn, g_Tran)

            Case True    'Editando

                ' When editing, the name may match its own row but not a row with another code.
                ' The code is the key and is never updated.
                If SqlS.f_blnEncontrado("departamento", "nom_dep='" & Replace(txtDepartamento.Text, "'", "''") & "' AND Cod_Dep <> '" & Replace(txtCodigo.Text, "'", "''") & "'", "Nom_Dep", g_strConexion) Then
                    MsgBox("El departamento ya se encuentra registrado con otro código.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                    txtDepartamento.Focus()
                    Exit Sub
                End If

                g_Tran = cn.BeginTransaction
                SqlS.f_intSQL("UPDATE departamento SET nom_dep='" & Replace(txtDepartamento.Text, "'", "''") & "', ide_pais='" & Replace(txtpais.Text, "'", "''") & "' WHERE cod_dep='" & Replace(txtCodigo.Text, "'", "''") & "'", cn, g_Tran)

        End Select

        ' Commit is reached only after one of the two writes opened g_Tran. The duplicate exits
        ' return before any transaction starts.
        g_Tran.Commit()

        ' Closing fires FormClosed, which disposes the form, yet btnAceptar_Click still goes on to
        ' refresh the grid afterwards.
        Close()

    End Sub

    Private Sub frmDepartamentoRegistro_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        'Cerramos la forma
        Dispose()
    End Sub

    Private Sub frmDepartamentoRegistro_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Missing button images are skipped so the form still loads. Normal error handling is
        ' restored before the handlers are attached.
        On Error Resume Next
        btnAceptar.Image = My.Resources.Recurso.guardar16
        btnCancelar.Image = My.Resources.Recurso.cancelar16
        On Error GoTo 0
        'Reasignamos los manejadores de eventos
        AddHandler txtCodigo.GotFocus, AddressOf pg.GotFocus
        AddHandler txtCodigo.LostFocus, AddressOf pg.LostFocus
        ' The code box uses pg.TextoNoRequerido while the name box uses pg.TextoRequerido. The
        ' country box gets none of these shared handlers.
        AddHandler txtCodigo.KeyPress, AddressOf pg.TextoNoRequerido

        AddHandler txtDepartamento.GotFocus, AddressOf pg.GotFocus
        AddHandler txtDepartamento.LostFocus, AddressOf pg.LostFocus
        AddHandler txtDepartamento.KeyPress, AddressOf pg.TextoRequerido
    End Sub
End Class
