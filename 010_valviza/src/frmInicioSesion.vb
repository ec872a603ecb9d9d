' Login form. On load it reads the first line of config.ini in the firebird folder beside the
' application directory to choose the x86 or x64 embedded Firebird client library. It then opens
' the local embedded database and fills the entity list from it. Picking an entity builds
' g_strConexion for SQL Server or Firebird according to g_strTipoServidor, opens cn with it and
' loads the available years, newest first. Accepting checks the four inputs, looks up the user by
' name and password, stores the user's data in globals and shows the main window.
Imports FirebirdSql.Data.FirebirdClient
Imports System.IO
Public Class frmInicioSesion

    ''' <summary>
    ''' Holds the first line of config.ini; its text from the ninth character on picks the Firebird
    ''' build.
    ''' </summary>
    Private m_strWindows As String
    ''' <summary>
    ''' Folder of the embedded Firebird client, set by ConfigINI and needed later by
    ''' InformacionBaseDatos.
    ''' </summary>
    Private m_strRutaFb As String

    ''' <summary>
    ''' Checks the fields in order: user, password, entity, year. Only the first empty one is
    ''' reported and focused, and the function then ends returning the default False.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean

        'Verificar que los datos sean correctos
        If txtUsuario.TextLength = 0 Then
            MsgBox("Debe ingresar el usuario.", MsgBoxStyle.Information, g_strApp)
            txtUsuario.Focus()
        ElseIf txtContraseña.TextLength = 0 Then
            MsgBox("Debe ingresar la contraseña.", MsgBoxStyle.Information, g_strApp)
            txtContraseña.Focus()
        ElseIf cboBaseDatos.Text = "" Then
            MsgBox("Debe seleccionar la entidad.", MsgBoxStyle.Information, g_strApp)
            cboBaseDatos.Focus()
        ElseIf cboAño.Text = "" Then
            MsgBox("Debe seleccionar el año.", MsgBoxStyle.Information, g_strApp)
            cboAño.Focus()
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Returns True only when a row matches; any error raised before the flag is set leaves the
    ''' default False.
    ''' </summary>
    Public Function f_blnConexionExitosa() As Boolean
        On Error GoTo Err_f_blnConexionExitosa

        Dim strSql As String
        Dim dtPer As DataTable
        'verifico la clave del usuario
        strSql = "SELECT * FROM view_seg_usuario WHERE nom_usuario ='" & Replace(txtUsuario.Text, "'", "''") & "' AND con_usuario ='" & MD5(txtContraseña.Text) & "'"
        dtPer = SqlS.f_dtDataTable(strSql, g_strConexion)

        If dtPer.Rows.Count = 0 Then
            MsgBox("El usuario no se encuentra registrado.", MsgBoxStyle.Information, g_strApp)
            txtUsuario.Focus()
            dtCerrar(dtPer)
            Exit Function
        End If

        f_blnConexionExitosa = True

        ' Only the first matching row is used; these globals identify the session user for the
        ' rest of the program.
        g_strNombreUsuario = dtPer.Rows(0).Item("nom_usuario")
        g_strNombreCompleto = dtPer.Rows(0).Item("nom_completo")
        g_intIdeUsuario = dtPer.Rows(0).Item("ide_usuario")

        dtCerrar(dtPer)

' The success path also falls through to this label, so f_blnError runs after every call.
Err_f_blnConexionExitosa:
        Dim strErr As String = ""

        If Not f_blnError(strErr) Then Exit Function

    End Function

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        On Error GoTo Err_btnAceptar_Click

        ' Validation comes first so the database is queried only when all four inputs are present.
        If Not f_blnDatosCorrectos() Then Exit Sub

        If f_blnConexionExitosa() Then
            ' The form is hidden rather than closed, because closing triggers FormClosed, which
            ' disposes it.
            Me.Hide()
            mdisysfacturacion.Show()
        End If

Err_btnAceptar_Click:
        Dim strErr As String = ""

        If Not f_blnError(strErr) Then Exit Sub

    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub ConfigINI()

        Dim objFichero As FileStream
        Dim objFicheroStreamReader As StreamReader

        'Creando el objeto llamado objFichero            
        objFichero = New FileStream(My.Application.Info.DirectoryPath & "\..\firebird\config.ini", FileMode.Open)

        objFicheroStreamReader = New StreamReader(objFichero) 'Creando el StreamReader llamado objFicheroStreamReader

        ' Only the first line is read. For example, a line whose characters from position 9 on are
        ' exactly "x86" selects Firebird_x86, while any other text, including a line shorter than
        ' nine characters, selects Firebird_x64.
        m_strWindows = objFicheroStreamReader.ReadLine

        'Acá se obtiene la arquitectura del Windows
        If Mid(m_strWindows, 9) = "x86" Then
            m_strRutaFb = My.Application.Info.DirectoryPath & "\..\firebird\Firebird_x86"
        Else
            m_strRutaFb = My.Application.Info.DirectoryPath & "\..\firebird\Firebird_x64"
        End If

        'Cerrando los objetos
        objFicheroStreamReader.Close()
        objFichero.Close()


    End Sub

    Private Sub InformacionBaseDatos()

        ' Points the embedded server at sys_apolo.gdb in the same firebird folder and loads the
        ' client library from the folder ConfigINI chose.
        g_strFb = "pooling=False;initial catalog=" & My.Application.Info.DirectoryPath & _
                "\..\firebird\sys_apolo.gdb;" & _
                "character set=UNICODE_FSS;connection lifetime=30;server type=Embedded;user id=SYSDBA;" & _
                "password=MASTERKEY;client library=" & m_strRutaFb & "\fbembed.dll"
        cnFb.ConnectionString = g_strFb
        cnFb.Open()

        ' Fills the entity combo from servidor_db, showing descripcion; the selection handler
        ' later reads ItemData and ItemData1 of this combo to build its connection.
        Fb.LlenarObjeto("servidor_db", "descripcion", "base_datos, servidor", "", "", cboBaseDatos, g_strFb, -1)

    End Sub

    Private Sub Inicio_Sesion_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Missing button images are ignored so the form still loads; error trapping is restored
        ' right after.
        On Error Resume Next

        btnAceptar.Image = mdisysfacturacion.img.Images("aceptar")
        btnCancelar.Image = mdisysfacturacion.img.Images("cancelar")

        On Error GoTo 0
        On Error GoTo Err_Inicio_Sesion_Load

        LinkLabel1.Links.Add(0, Len("www.proveedor.example"), "www.proveedor.example")

        ' Order matters: ConfigIni sets m_strRutaFb, which InformacionBaseDatos puts into the
        ' connection string.
        ConfigIni()
        InformacionBaseDatos()

        Exit Sub

Err_Inicio_Sesion_Load:
        Dim strErr As String = ""

        If Not f_blnError(strErr) Then Exit Sub

    End Sub

    Private Sub frmInicioSesion_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        ' Any resize snaps the form back to the size of its background image.
        Me.Width = Me.BackgroundImage.Width
        Me.Height = Me.BackgroundImage.Height
    End Sub

    Private Sub txtUsuario_Gotfocus(sender As Object, e As EventArgs) Handles txtUsuario.GotFocus
        txtUsuario.SelectAll()
    End Sub

    Private Sub txtContraseña_Gotfocus(sender As Object, e As EventArgs) Handles txtContraseña.GotFocus
        txtContraseña.SelectAll()
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Process.Start("www.proveedor.example")
    End Sub

    Private Sub cboBaseDatos_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboBaseDatos.SelectedIndexChanged

        On Error GoTo Err_cboBaseDatos_SelectedIndexChanged

        ' Closing first lets cn take the new connection string for the newly chosen entity.
        If cn.State = ConnectionState.Open Then
            cn.Close()
        End If

        If cboBaseDatos.SelectedIndex <> -1 Then

            ' Only "SQL SERVER" and "FIREBIRDSQL" build a string; for any other value
            ' g_strConexion keeps its previous content.
            Select Case g_strTipoServidor

                Case "SQL SERVER"

                    g_strConexion = "Data Source=" &
                            ItemData1(cboBaseDatos) &
                            ";Initial Catalog=" &
                            ItemData(cboBaseDatos) &
                            ";Persist Security Info=False;" & "Integrated Security=false;" &
                            "User ID=" & g_strInicioSesion & ";Password=" & g_strPwd & ";"

                Case "FIREBIRDSQL"

                    g_strConexion = "Server=" &
                            ItemData1(cboBaseDatos) &
                            ";User ID=" & g_strInicioSesion &
                            ";Password=" & g_strPwd & ";Database=" & ItemData(cboBaseDatos) & ";"

            End Select

            cn.ConnectionString = g_strConexion
            cn.Open()

            ' Fills the year combo with each distinct anno_con from contabilidad, newest first.
            SqlS.LlenarObjeto("contabilidad", "distinct anno_con", "", "", "anno_con DESC", cboAño, g_strConexion, 0)

        End If

Err_cboBaseDatos_SelectedIndexChanged:

        Dim strErr As String = ""

        ' When f_blnError returns True, the selection is cleared. That raises this handler again
        ' with index -1, which only closes cn before reaching this label once more.
        If f_blnError(strErr) Then
            If cboBaseDatos.Items.Count > 0 Then cboBaseDatos.SelectedIndex = -1
        End If

    End Sub

    Private Sub frmInicioSesion_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Dispose()
    End Sub

    Private Sub cboAño_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboAño.SelectedIndexChanged
        If cboAño.Text = "" Then
            ' An empty year text clears the year instead of parsing it with f_Val.
            g_intAñoProcesar = Nothing
        Else
            g_intAñoProcesar = f_Val(cboAño.Text)
        End If
    End Sub

End Class
