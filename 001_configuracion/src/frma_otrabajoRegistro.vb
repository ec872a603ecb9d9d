' Adds or edits one accounting year row in con_año_contabilidad, using a code box and a name box.
' btnAceptar_Click checks the fields and asks for confirmation, then Guardaraño checks for
' duplicates and writes inside g_Tran on the shared connection cn. It then commits and closes the
' form, after which the grid on frmañotrabajo is reloaded. The global g_blnEditando picks insert
' or update, and errors lead to a rollback of g_Tran.
Option Strict Off
Option Explicit On 

Imports System.Data.SqlClient

Public Class frmañotrabajoRegistro

    ''' <summary>
    ''' A new row needs both code and name unused, while an edit checks only the name against other
    ''' codes. Single quotes are doubled before each value goes into SQL, so O'Neil becomes O''Neil.
    ''' The transaction begins only after the checks pass, so a duplicate exits with none open.
    ''' </summary>
    Private Sub Guardaraño()

        If Not g_blnEditando Then

            If f_blnEncontrado("con_año_contabilidad", "ide_año='" & Replace(txtCodigo.Text, "'", "''") & "' ", "ide_año", g_strConexion) Then
                MsgBox("El código del año ya se encuentra registrado.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                txtCodigo.Focus()
                Exit Sub
            End If

            If f_blnEncontrado("con_año_contabilidad", "nom_año='" & Replace(txtCargo.Text, "'", "''") & "' ", "nom_año", g_strConexion) Then
                MsgBox("El año ya se encuentra registrada.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                txtCargo.Focus()
                Exit Sub
            End If

            g_Tran = cn.BeginTransaction

            f_intsql("INSERT INTO con_año_contabilidad(ide_año, nom_año) VALUES('" & Replace(txtCodigo.Text, "'", "''") & "','" & Replace(txtCargo.Text, "'", "''") & "')", cn, g_Tran)

        Else

            If g_blnEditando Then

                If f_blnEncontrado("con_año_contabilidad", "nom_año='" & Replace(txtCargo.Text, "'", "''") & "' AND ide_año<>'" & Replace(txtCodigo.Text, "'", "''") & "' ", "nom_año", g_strConexion) Then
                    MsgBox("El año ya se encuentra registrada con otro código.", MsgBoxStyle.Information, Me.Text)
                    txtCargo.Focus()
                    Exit Sub
                End If

                g_Tran = cn.BeginTransaction

                f_intsql("UPDATE con_año_contabilidad SET nom_año = '" & Replace(txtCargo.Text, "'", "''") & "' WHERE ide_año = '" & Replace(txtCodigo.Text, "'", "''") & "'", cn, g_Tran)

            End If

        End If

        g_Tran.Commit()
        MyBase.Close()

    End Sub

    ''' <summary>
    ''' Exit Function leaves the result at its default False, so True is reached only when both
    ''' boxes are filled.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean

        If txtCodigo.Text = "" Then
            MsgBox("Debe ingresar el código del año.", MsgBoxStyle.Information, My.Application.Info.ProductName) : txtCodigo.Focus()
            Exit Function
        ElseIf txtCargo.Text = "" Then
            MsgBox("Debe ingresar el año.", MsgBoxStyle.Information, My.Application.Info.ProductName) : txtCargo.Focus()
            Exit Function
        End If

        f_blnDatosCorrectos = True

    End Function

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click

        If Not f_blnDatosCorrectos() Then Exit Sub
        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Application.Info.ProductName) = MsgBoxResult.No Then Exit Sub

        ' Errors from Guardaraño or the grid reload jump to Fin.
        On Error GoTo Fin
        Call Guardaraño()


        ' The grid reload also runs when Guardaraño returned early on a duplicate.
        With frmañotrabajo.dgvano
            .DataSource = f_dsDataSet("SELECT * FROM con_año_contabilidad ORDER BY ide_año", "nom_año", cn, Nothing)
            .DataMember = "nom_año"
        End With

' Fin is reached both after a normal save and after an error, and the rollback runs only when
' pg.f_blnError reports one.
Fin:
        Dim strErr As String = ""
        If pg.f_blnError(strErr) Then ' Error !!!!
            DeshacerTransaccion(g_Tran)
        End If

    End Sub

    Private Sub frmañotrabajoRegistro_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MyBase.Dispose()
    End Sub


    Sub frmañotrabajoregistro_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Image resources that fail to load are skipped, so the form still opens.
        On Error Resume Next
        btnAceptar.Image = My.Resources.Recurso.guardar16
        btnCancelar.Image = My.Resources.Recurso.cancelar16
        On Error GoTo 0

        AddHandler Me.txtCargo.GotFocus, AddressOf pg.GotFocus
        AddHandler Me.txtCargo.LostFocus, AddressOf pg.LostFocus
        AddHandler Me.txtCargo.KeyPress, AddressOf pg.TextoRequerido

        AddHandler Me.txtCodigo.GotFocus, AddressOf pg.GotFocus
        AddHandler Me.txtCodigo.LostFocus, AddressOf pg.LostFocus
        ' The two boxes get different KeyPress handlers.
        AddHandler Me.txtCodigo.KeyPress, AddressOf pg.EnteroRequerido

    End Sub

End Class
