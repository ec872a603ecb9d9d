' Windows form that adds or edits one row of the PRESENTACION table, made of a code and a name.
' The shared flag g_blnEditando picks the path: insert a new row, or update only the name of the
' row with the shown code. The Accept button checks the fields and asks for confirmation, then
' GuardarPresentacion checks for duplicates, writes inside a transaction on cn, commits and
' closes. After that the list on frmPresentacion is refreshed. Errors jump to ErrTrap, which rolls
' the transaction back.
Imports CrystalDecisions.CrystalReports.Engine
Imports FirebirdSql.Data.FirebirdClient
Imports PuntoVenta
Imports SySData.BaseDatos
Imports SySFunctions
'------------------------------------------------------------------------------------------------------------------------------------
'| Nombre del Formulario     : frmPresentacionRegistro
'| Nombre de la Base de Datos: Cubo
'| Nombre del(a) Tabla(s)    : PRESENTACION
'| Descripción               : Registra presentaciones para los productos (Colores, unidades, etc.)
'------------------------------------------------------------------------------------------------------------------------------------
Public Class frmPresentacionRegistro
    Friend g_intRow As Integer
    Friend g_strIdeMunicipio As String


    ''' <summary>
    ''' Returns True only when both boxes hold text. At the first empty box it shows a message,
    ''' focuses that box and exits, so the result stays False. A box holding only spaces still
    ''' passes.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        If txtCodigo.Text = "" Then
            MsgBox("Debe ingresar el código de la presentación.", MsgBoxStyle.Information, g_strApp)
            txtCodigo.Focus() : Exit Function
        ElseIf txtPresentacion.Text = "" Then
            MsgBox("Debe ingresar el nombre de la presentación.", MsgBoxStyle.Information, g_strApp)
            txtPresentacion.Focus() : Exit Function
        End If

        f_blnDatosCorrectos = True
    End Function

    Private Sub GuardarPresentacion()
        'Si estamos editando el registro, update

        'Valida si la presentación ya está en uso
        If Not g_blnEditando Then

            ' Single quotes are doubled so the value stays one SQL literal; for example O'Neil
            ' becomes O''Neil. Both duplicate checks use g_strConexion, while the insert uses cn.
            If SqlS.f_blnEncontrado("PRESENTACION", "Cod_Presentacion='" & Replace(txtCodigo.Text, "'", "''") & "'", "cod_presentacion", g_strConexion) Then
                MsgBox("El código de la presentación ya se encuentra registrado.", MsgBoxStyle.Information, g_strApp)
                txtCodigo.Focus() : Exit Sub
            End If

            If SqlS.f_blnEncontrado("PRESENTACION", "Nom_Presentacion='" & Replace(txtPresentacion.Text, "'", "''") & "'", "nom_presentacion", g_strConexion) Then
                MsgBox("La presentación ya se encuentra registrada.", MsgBoxStyle.Information, g_strApp)
                txtPresentacion.Focus() : Exit Sub
            End If

            ' The transaction starts only after both duplicate checks pass, so an early exit never
            ' leaves it open.
            g_Transaccion = cn.BeginTransaction()

            SqlS.f_intSQL("INSERT INTO PRESENTACION (Cod_Presentacion, Nom_Presentacion) " &
                          "VALUES('" & Replace(txtCodigo.Text, "'", "''") & "','" & Replace(txtPresentacion.Text, "'", "''") & "')", cn, g_Transaccion)
        Else
            ' In edit mode the code is the key and is not changed. Only the name is checked, and
            ' only against rows with a different code, so saving an unchanged name is allowed.
            If g_blnEditando = True Then
                'Si la presentación ya se encuentra registrada con un código diferente
                If SqlS.f_blnEncontrado("presentacion", "nom_presentacion='" & Replace(txtPresentacion.Text, "'", "''") & "' AND cod_presentacion " &
                                   "<>'" & Replace(txtCodigo.Text, "'", "''") & "'", "cod_presentacion", g_strConexion) Then
                    MsgBox("La presentación ya se encuentra registrada con otro código.", MsgBoxStyle.Information, g_strApp)
                    txtPresentacion.Focus() : Exit Sub
                End If

                g_Transaccion = cn.BeginTransaction()

                SqlS.f_intSQL("UPDATE presentacion SET " &
                              "nom_presentacion = '" & Replace(txtPresentacion.Text, "'", "''") &
                              "' WHERE cod_presentacion ='" & Replace(txtCodigo.Text, "'", "''") & "'", cn, g_Transaccion)
            End If
        End If

        'Guarda los cambios en la base de datos
        g_Transaccion.Commit()

        ' Closing raises FormClosed, which disposes the form.
        Me.Close()

    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As System.EventArgs) Handles btnAceptar.Click
        If Not f_blnDatosCorrectos() Then Exit Sub

        If MsgBox("Desea guardar los cambios realizados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, g_strApp) = MsgBoxResult.No Then
            Exit Sub
        End If

        ' The handler is set only after the checks and the confirmation, so cancelling returns
        ' before ErrTrap.
        On Error GoTo ErrTrap

        ' A duplicate makes this return early without raising an error, so the list below is still
        ' refreshed.
        GuardarPresentacion()

        'Refresca el listview del formulario principal
        frmPresentacion.LlenarPresentacion()

' Normal completion also falls through to here; the rollback runs only when pg.f_blnError()
' returns True.
ErrTrap:
        If pg.f_blnError() Then
            SqlS.DeshacerTransaccion(g_Transaccion)
        End If
    End Sub

    Private Sub frmPresentacionRegistro_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frmPresentacionRegistro_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Button images are optional; a missing image key does not stop the form from opening.
        On Error Resume Next

        btnAceptar.Image = frmImg.img.Images("ok")
        btnCancelar.Image = frmImg.img.Images("prohibido")

        On Error GoTo 0

        pg.f_blnError()
    End Sub

    ''' <summary>
    ''' Closes without saving anything.
    ''' </summary>
    Private Sub btnCancelar_Click(sender As Object, e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub
End Class
