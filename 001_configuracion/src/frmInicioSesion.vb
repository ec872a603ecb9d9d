' Runs a login window that looks up the user against the chosen company database and then opens
' the main configuration window. On load, ConfigINI must run before InformacionBaseDatos, because
' it sets the Firebird client folder that the embedded connection string needs. That embedded
' database lists the available databases. Picking one reopens the shared connection cn and fills
' the year list. Accepting checks the fields, matches the user and the MD5 of the password, stores
' the user in globals, hides the form and shows mdisysconfiguracion modally.
Imports System.IO

Public Class frmInicioSesion
    ''' <summary>
    ''' m_strRutaFb is written by ConfigINI and read by InformacionBaseDatos, and m_strServidor is
    ''' read from the servidor_db table.
    ''' </summary>
    Dim m_strWindows, m_strServidor, m_strRutaFb As String

    Private Sub InformacionBaseDatos()
        ' The client library path comes from m_strRutaFb, so it is only complete after ConfigINI
        ' has run.
        g_strFb = "pooling=False;initial catalog=" & My.Application.Info.DirectoryPath & "\..\firebird\sys_apolo.gdb;character set=UNICODE_FSS;connection lifetime=30;server type=Embedded;user id=SYSDBA;password=MASTERKEY;client library=" & m_strRutaFb & "\fbembed.dll"
        cnFb.ConnectionString = g_strFb
        cnFb.Open()
        ' Fills cboBaseDatos with descripcion from servidor_db and also requests base_datos and
        ' servidor for each row.
        Fb.LlenarObjeto("servidor_db", "descripcion", "base_datos, servidor", "", "", cboBaseDatos, g_strFb, -1)
        m_strServidor = Fb.f_strCampo("servidor_db", "servidor", g_strFb)
    End Sub

    Private Sub ConfigINI()
        ' FileMode.Open throws if the file is missing, and no error handler is active when Load
        ' calls this, so the error leaves the Load handler.
        Dim objFstream As New FileStream(My.Application.Info.DirectoryPath & "\..\firebird\config.ini", FileMode.Open)
        Dim ostreamReader As New StreamReader(objFstream)
        m_strWindows = ostreamReader.ReadLine()
        ' Mid takes the text from the 9th character on, so a first line such as "windows=x86"
        ' yields "x86". Any other value selects the x64 folder.
        If Mid(m_strWindows, 9) = "x86" Then
            m_strRutaFb = My.Application.Info.DirectoryPath & "\..\firebird\Firebird_x86"
        Else
            m_strRutaFb = My.Application.Info.DirectoryPath & "\..\firebird\Firebird_x64"
        End If
        ostreamReader.Close()
        objFstream.Close()
    End Sub

    Private Sub frmInicioSesion_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        txtContraseña.BackColor = Color.FromArgb(200, 228, 252)
        txtUsuario.BackColor = Color.FromArgb(200, 228, 252)
        cboBaseDatos.BackColor = Color.FromArgb(200, 228, 252)
        cboAño.BackColor = Color.FromArgb(200, 228, 252)
        lbl1.ForeColor = Color.FromArgb(47, 111, 159)
        lbl2.ForeColor = Color.FromArgb(47, 111, 159)
        lbl3.ForeColor = Color.FromArgb(47, 111, 159)
        lbl4.ForeColor = Color.FromArgb(47, 111, 159)

        ' A missing button image is ignored so the rest of the setup still runs.
        On Error Resume Next
        btnAceptar.Image = My.Resources.Recurso.aceptar16
        btnCancelar.Image = My.Resources.Recurso.prohibido16
        On Error GoTo 0

        AddHandler txtUsuario.KeyPress, AddressOf pg.TextoRequerido
        AddHandler txtContraseña.KeyPress, AddressOf pg.TextoRequerido
        AddHandler cboAño.KeyPress, AddressOf pg.TextoRequerido
        AddHandler cboBaseDatos.KeyPress, AddressOf pg.TextoRequerido

        ' Must come before InformacionBaseDatos because the connection string uses m_strRutaFb.
        ConfigINI()
        InformacionBaseDatos()

        LinkLabel1.Links.Add(0, Len("www.empresa-modelo.example"), "www.empresa-modelo.example")

        pg.f_blnError("")
    End Sub

    Private Sub txtUsuario_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtUsuario.GotFocus
        txtUsuario.SelectAll()
    End Sub

    Private Sub txtUsuario_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtUsuario.LostFocus
        ' Trimming on leaving the field means the password is hashed without surrounding spaces.
        txtUsuario.Text = txtUsuario.Text.Trim()
    End Sub

    Private Sub txtContraseña_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtContraseña.GotFocus
        txtContraseña.SelectAll()
    End Sub

    Private Sub txtContraseña_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtContraseña.LostFocus
        txtContraseña.Text = txtContraseña.Text.Trim()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancelar.Click
        On Error Resume Next
        ' Errors are ignored so that closing a connection that never opened does not stop the form
        ' from being disposed.
        cn.Close()
        MyBase.Dispose()
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAceptar.Click
        If f_blnDatosCorrectos() = False Then Exit Sub

        On Error GoTo L0
        ' If the login fails, control falls through to L0, and it also reaches L0 after the main
        ' window closes.
        If f_blnConexionExitosa() Then
            On Error GoTo 0
            Hide()
            mdisysconfiguracion.ShowDialog()
        End If
L0:
        pg.f_blnError("")
    End Sub

    Private Function f_blnConexionExitosa() As Boolean
        On Error GoTo L0
        ' Matches the user name without regard to case, with apostrophes doubled, and compares the
        ' stored value with the MD5 hash of the typed password.
        Dim dtDatos As DataTable = SqlS.f_dtDataTable("SELECT * FROM VIEW_SEG_USUARIO WHERE UPPER(nom_usuario) = '" & txtUsuario.Text.ToUpper.Replace("'", "''") & "' AND con_usuario = '" & pg.MD5(txtContraseña.Text) & "'", g_strConexion)

        With dtDatos
            If .Rows.Count = 0 Then
                MsgBox("El usuario no se encuentra registrado.", MsgBoxStyle.Information)
                txtUsuario.Focus()
                ' Returning Nothing from a Boolean function gives False.
                Return Nothing
            End If

            ' The result is set to True before the user fields are copied into the globals.
            f_blnConexionExitosa = True
            g_strNombreUsuario = .Rows(0)("Nom_Usuario")
            g_strNombreCompleto = .Rows(0)("Nom_Completo")
            g_lngIdeUsuario = .Rows(0)("Ide_Usuario")
        End With

L0:
        pg.f_blnError("")
    End Function

    Private Sub frmInicioSesion_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize
        ' Keeps the window exactly the size of its background image.
        Width = BackgroundImage.Width
        Height = BackgroundImage.Height
    End Sub

    Private Sub cboBaseDatos_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboBaseDatos.SelectedIndexChanged
        On Error GoTo L2
        ' The connection is closed first because ConnectionString cannot be changed while it is
        ' open.
        If cn.State = ConnectionState.Open Then
            cn.Close()
        End If

        If cboBaseDatos.SelectedIndex <> -1 Then
            Select Case g_strTipoServidor
                Case "SQL SERVER"
                    ' The server comes from pg.ItemData1 and the catalog from pg.ItemData of the
                    ' selected entry, with credentials from the globals.
                    g_strConexion = "Data Source=" & pg.ItemData1(cboBaseDatos) & ";Initial Catalog=" & pg.ItemData(cboBaseDatos) &
                                    ";Persist Security Info=True;User ID=" & g_strInicioSesion & ";Password=" & g_strPwd & ";"
                Case "FIREBIRDSQL"

            End Select

            cn.ConnectionString = g_strConexion
            cn.Open()

            ' The year table and column names differ by server type: "año" for SQL Server and
            ' "anno" for Firebird.
            If g_strTipoServidor = "SQL SERVER" Then
                SqlS.LlenarObjeto("con_año_contabilidad", "nom_año", "", "", "nom_año DESC", cboAño, g_strConexion, -1)
            ElseIf g_strTipoServidor = "FIREBIRDSQL" Then
                SqlS.LlenarObjeto("con_anno_contabilidad", "nom_anno", "", "", "nom_anno DESC", cboAño, g_strConexion, -1)
            End If

            ' The list is sorted descending, so index 0 selects the latest year.
            If cboAño.Items.Count > 0 Then
                cboAño.SelectedIndex = 0
            End If

        End If

        ' Leaves before L2 so pg.f_blnError is only reached after an error.
        Exit Sub
L2:
        pg.f_blnError("")
    End Sub

    Private Sub cboAño_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboAño.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Checks the fields in screen order. At the first empty one it shows a message, focuses that
    ''' field and returns the default False.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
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
            f_blnDatosCorrectos = True
        End If
    End Function

End Class
