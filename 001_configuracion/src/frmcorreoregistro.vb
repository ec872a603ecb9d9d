''' <summary>
''' Lets the user choose whether the configuracion rows send ('S') or not ('N') through a yes/no
''' radio choice. On Aceptar, the two text boxes must be non-empty and the user must confirm.
''' Guardarsalario then writes the flag inside the shared transaction g_Tran and closes the form.
''' After that, frmcorreo's grid is reloaded from configuracion, and an error after confirmation
''' jumps to a handler that may roll back g_Tran.
''' </summary>
Public Class frmcorreoregistro
    Private Sub Guardarsalario()
        Dim cblnEditando As Boolean = True
        Dim blnEncontrado As Boolean      'Ejecuta la busqueda en la base de datos
        Dim lblnEditando As Boolean       'Variables para verificar si es un nuevo registro o si es una edicion
        lblnEditando = g_blnEditando
        ' The flag lives in the company's configuracion row: a new record and an edit both set it
        ' on every row except cod_entidad '0': 'S' when SI is checked, otherwise 'N'.
        g_Tran = cn.BeginTransaction
        SqlS.f_intSQL("UPDATE Configuracion SET envia = '" & IIf(rbtsi.Checked, "S", "N") & "' " & "WHERE cod_entidad <> '0'", cn, g_Tran)
        ' The commit comes before Close, so the update is kept even though the form is disposed
        ' right after.
        g_Tran.Commit()
        ' Closing fires FormClosed, which disposes this form, yet btnAceptar_Click still goes on
        ' to refresh frmcorreo's grid.
        MyBase.Close()
    End Sub
    Private Function f_blnDatosCorrectos() As Boolean
        ' Returns True only when both boxes are non-empty; on the first empty one it shows a
        ' message, focuses that box and returns the default False.
        If txtCargo.Text = "" Then
            MsgBox("Debe la base de calculo.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, My.Application.Info.ProductName)
            txtCargo.Focus()
            Exit Function
        ElseIf txtnivel.Text = "" Then
            MsgBox("Debe ingresar los puntos.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, My.Application.Info.ProductName)
            txtnivel.Focus()
            Exit Function
        End If
        Return True
    End Function

    Private Sub btnAceptar_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles btnAceptar.Click
        If Not f_blnDatosCorrectos() Then Exit Sub
        If MsgBox("Desea guardar los cambios realizados?", _
           MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, My.Application.Info.ProductName) = MsgBoxResult.No Then
            Exit Sub
        End If
        On Error GoTo ErrBtnAceptar
        Guardarsalario()
        With frmcorreo.dgvsalario
            ' The dataset table is named nom_entidad, so DataMember must use that same name to
            ' show the flag just written.
            .DataSource = SqlS.f_dsDataSet("SELECT * FROM configuracion ORDER BY cod_entidad", "nom_entidad", Variables.cn, Nothing)
            .DataMember = "nom_entidad"
        End With
' Success also falls into this label, so the rollback runs only when pg.f_blnError returns True.
ErrBtnAceptar:
        Dim strErrMsg As String = ""
        If pg.f_blnError(strErrMsg) Then
            SqlS.DeshacerTransaccion(g_Tran)
        End If
    End Sub
    Private Sub frmcorreoRegistro_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MyBase.Dispose()
    End Sub
    Public Sub frmcorreoRegistro_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Missing image resources are ignored; On Error GoTo 0 restores normal errors before the
        ' handlers are attached.
        On Error Resume Next
        btnAceptar.Image = My.Resources.Recurso.guardar16
        btnCancelar.Image = My.Resources.Recurso.cancelar16
        On Error GoTo 0

        ' Only txtCargo gets the shared focus and keypress handlers; txtnivel gets none.
        AddHandler txtCargo.GotFocus, AddressOf pg.GotFocus
        AddHandler txtCargo.LostFocus, AddressOf pg.LostFocus
        AddHandler txtCargo.KeyPress, AddressOf pg.TextoRequerido

    End Sub
End Class
