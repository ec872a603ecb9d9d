' Lets the user set the digital flag (yes or no) in the Configuracion table. Accepting first
' checks two text boxes and asks for confirmation, then runs the update inside the shared
' transaction Variables.g_Tran, commits it and closes the form. It then reloads
' frmfactura.dgvsalario from configuracion. Any error jumps to DeshacerCambios, which rolls back
' that same transaction.
Imports SySObjects

Public Class frmfacturaregistro

    Private Sub Guardarsalario()
        Dim blnTransaccionActiva As Boolean = True
        ' The flag lives in the company's configuracion row: adding and editing both set it on every company
        ' except entity '0'.
        Select Case Variables.g_blnEditando
            Case False, True
                Variables.g_Tran = Variables.cn.BeginTransaction
                ' rbtsi checked writes 'S'; anything else, including rbtno, writes 'N'.
                f_intSQL("UPDATE Configuracion SET digital = '" & IIf(rbtsi.Checked = True, "S", "N") & "' " & _
                       "WHERE cod_entidad <> '0'", Variables.cn, Variables.g_Tran)

        End Select


        ' The commit uses the same transaction object that DeshacerCambios rolls back, so both
        ' must stay on Variables.g_Tran.
        Variables.g_Tran.Commit()
        Close()

    End Sub

    Private Function f_blnDatosCorrectos() As Boolean
        ' Checks run in order, so with both boxes empty only txtCargo is reported and focused.
        Select Case True
            Case txtCargo.Text = ""
                MsgBox("Debe la base de calculo.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                txtCargo.Focus()
                Return False

            Case txtnivel.Text = ""
                MsgBox("Debe ingresar los puntos.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                txtnivel.Focus()
                Return False
            Case Else
                Return True
        End Select
    End Function

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        If Not f_blnDatosCorrectos() Then Return
        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, My.Application.Info.ProductName) = MsgBoxResult.No Then Return

        On Error GoTo DeshacerCambios

        Guardarsalario()
        With frmfactura.dgvsalario
            ' Runs after Close has returned, refreshing the other form's grid with the table named
            ' "nom_entidad".
            .DataSource = f_dsDataSet("SELECT * FROM configuracion ORDER BY cod_entidad", "nom_entidad", Variables.cn, Nothing)
            .DataMember = "nom_entidad"
        End With

' The normal path also falls into this label, so f_blnError decides whether a rollback happens.
DeshacerCambios:
        Dim strError As String = ""
        If f_blnError(strError) Then
            DeshacerTransaccion(Variables.g_Tran)
        End If
    End Sub

    Private Sub frmfacturaregistro_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        Dispose()
    End Sub

    Public Sub frmfacturaregistro_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error Resume Next
        btnAceptar.Image = My.Resources.Recurso.guardar16
        btnCancelar.Image = My.Resources.Recurso.cancelar16
        On Error GoTo 0

        If Variables.g_blnEditando = True Then
            rbtno.Enabled = True
        End If
        ' Only txtCargo is wired to these handlers; txtnivel is checked for emptiness but gets
        ' none of them.
        AddHandler txtCargo.GotFocus, AddressOf pg.GotFocus
        AddHandler txtCargo.LostFocus, AddressOf pg.LostFocus
        AddHandler txtCargo.KeyPress, AddressOf pg.TextoRequerido
    End Sub
End Class
