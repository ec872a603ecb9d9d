' Runs the login window. On load it reads config.ini to choose a Firebird folder, opens the
' embedded Firebird catalogue and fills the entity list from it, and reads the server name.
' Choosing an entity builds the shared g_strConexion, reopens cn and loads the years, and choosing
' a year sets g_intAño. Accept checks that all four fields are filled, then looks the user up
' through g_strConexion. On a match it stores the user globals, hides this form and shows
' mdinomina, so an entity must be chosen before any login query can run.
Imports System.IO

Public Class frmInicioSesion

#Region "Declaraciones"

    ''' <summary>
    ''' The first line of config.ini, kept as read.
    ''' </summary>
    Private m_strWindows As String
    ''' <summary>
    ''' Read in InformacionBaseDatos and used as the Data Source whenever an entity is chosen.
    ''' </summary>
    Private m_strServidor As String
    ''' <summary>
    ''' Set by ConfigINI and used as the folder of fbembed.dll.
    ''' </summary>
    Private m_strRutaFb As String

#End Region

#Region "Funciones"

    Public Function f_blnConexionExitosa() As Boolean

        Dim dtTemp As DataTable

        On Error GoTo Err_

        ' Quotes in the user name are doubled, so a name such as O'Neil stays inside the literal.
        ' The password is matched against the value MD5 returns, so the view must hold passwords
        ' in that same form.
        dtTemp = SqlS.f_dtDataTable("SELECT * FROM VIEW_SEG_USUARIO WHERE Nom_Usuario = '" & Replace(txtUsuario.Text, "'", "''") & "' AND Con_Usuario = '" & MD5(txtContraseña.Text) & "'", g_strConexion)

        ' A wrong name and a wrong password look the same here. The result stays False, and the
        ' focus goes back to the user box.
        If dtTemp.Rows.Count = 0 Then

            MsgBox("El usuario no se encuentra registrado.", MsgBoxStyle.Information, g_strApp)
            txtUsuario.Focus()

            dtCerrar(dtTemp)

            Exit Function
        End If

        ' On success, control still falls through into the Err_ label below.
        f_blnConexionExitosa = True

        ' The user name is kept upper-cased, whatever case the view holds.
        g_strNombreUsuario = UCase(dtTemp.Rows(0)("Nom_Usuario"))
        g_strNombreCompleto = dtTemp.Rows(0)("Nom_Completo")
        g_lngIdeUsuario = dtTemp.Rows(0)("Ide_Usuario")

        dtCerrar(dtTemp)

Err_:
        If f_blnError() Then Exit Function

    End Function

    Private Function f_blnDatosCorrectos() As Boolean

        ' Fields are checked in screen order, and only the first empty one is reported and
        ' focused. The result stays at its default of False unless every field has text.
        If Me.txtUsuario.Text = "" Then

            MsgBox("Debe ingresar el nombre de usuario.", MsgBoxStyle.Information, g_strApp)
            txtUsuario.Focus()

        ElseIf Me.txtContraseña.Text = "" Then

            MsgBox("Debe ingresar una constraseña.", MsgBoxStyle.Information, g_strApp)
            txtContraseña.Focus()

        ElseIf Me.cboBaseDatos.Text = "" Then

            MsgBox("Debe seleccionar la entidad.", MsgBoxStyle.Information, g_strApp)
            cboBaseDatos.Focus()

        ElseIf Me.cboAño.Text = "" Then

            MsgBox("Debe seleccionar el año a trabajar.", MsgBoxStyle.Information, g_strApp)
            cboAño.Focus()

        Else

            f_blnDatosCorrectos = True

        End If

    End Function

#End Region

#Region "Eventos del Formulario"

    Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAceptar.Click

        On Error GoTo Err_

        If f_blnDatosCorrectos() = False Then Exit Sub

        ' The main form is opened only after a matching user row sets the globals.
        If f_blnConexionExitosa() = True Then
            Me.Hide()
            mdinomina.Show()
        End If

Err_:
        If f_blnError() Then Exit Sub

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

#End Region

#Region "Otras Rutinas"

    Private Sub EstablecerEventos()
        ' All four inputs share one KeyPress handler.
        AddHandler Me.txtUsuario.KeyPress, AddressOf pg.TextoRequerido
        AddHandler Me.txtContraseña.KeyPress, AddressOf pg.TextoRequerido
        AddHandler Me.cboBaseDatos.KeyPress, AddressOf pg.TextoRequerido
        AddHandler Me.cboAño.KeyPress, AddressOf pg.TextoRequerido
    End Sub

    Private Sub InformacionBaseDatos()

        ' The database file sits beside the executable. The client library path uses m_strRutaFb,
        ' so ConfigINI must run first.
        g_strFb = "pooling=False;initial catalog=" & My.Application.Info.DirectoryPath & "\sys_apolo.gdb" & _
                  ";charset=UNICODE_FSS;connection lifetime=30;server type=Embedded;user id=SYSDBA;password=MASTERKEY;client library=" & m_strRutaFb & "\fbembed.dll"

        cnFb.ConnectionString = g_strFb
        cnFb.Open()

        ' The description column fills the entity list, and base_datos is read back later as each
        ' item's catalog name.
        Call Fb.LlenarObjeto("servidor_db", "descripcion", "base_datos", "", "", Me.cboBaseDatos, g_strFb)

        m_strServidor = Fb.f_strCampo("servidor_db", "servidor", g_strFb)

    End Sub

    Private Sub ConfigINI()

        Dim FS As New FileStream(My.Application.Info.DirectoryPath & "\config.ini", FileMode.Open)
        Dim STR As New StreamReader(FS)

        m_strWindows = STR.ReadLine

        ' Mid takes the text from the ninth character on. An 11-character line ending in x86
        ' therefore picks the x86 folder, while a shorter line or any other ending picks x64.
        If Mid(m_strWindows, 9) = "x86" Then
            m_strRutaFb = My.Application.Info.DirectoryPath & "\Firebird-2.5_x86"
        Else
            m_strRutaFb = My.Application.Info.DirectoryPath & "\Firebird-2.5_x64"
        End If

        STR.Close()
        FS.Close()

    End Sub

    Private Sub frmInicioSesion_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles MyBase.FormClosed
        MyBase.Dispose()
    End Sub

    Private Sub Inicio_Sesion_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        Call EstablecerEventos()

        ' Errors while loading button images are ignored, so a missing resource does not stop the
        ' login.
        On Error Resume Next
        Me.btnAceptar.Image = My.Resources.Recursos.aceptar16
        Me.btnCancelar.Image = My.Resources.Recursos.prohibido16
        On Error GoTo 0

        On Error GoTo Err_

        ' Order matters here, because InformacionBaseDatos needs the folder that ConfigINI sets.
        Call ConfigINI()
        Call InformacionBaseDatos()

        LinkLabel1.Links.Add(0, Len("www.empresamodelo.example"), "www.empresamodelo.example")

        Me.txtContraseña.BackColor = Color.FromArgb(200, 228, 252)
        Me.txtUsuario.BackColor = Color.FromArgb(200, 228, 252)
        Me.cboBaseDatos.BackColor = Color.FromArgb(200, 228, 252)
        Me.cboAño.BackColor = Color.FromArgb(200, 228, 252)
        Exit Sub

Err_:
        f_blnError()
        ' Any setup failure closes the login form.
        Me.Close()

    End Sub

    Private Sub frmInicioSesion_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize
        ' The form size is held to the background image on every resize.
        Me.Width = Me.BackgroundImage.Width
        Me.Height = Me.BackgroundImage.Height
    End Sub

    Private Sub frmInicioSesion_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
    End Sub

    Private Sub txtUsuario_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUsuario.GotFocus
        txtUsuario.SelectAll()
    End Sub

    Private Sub txtContraseña_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtContraseña.GotFocus
        txtContraseña.SelectAll()
    End Sub

    Private Sub cboBaseDatos_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBaseDatos.SelectedIndexChanged

        On Error GoTo Err_

        ' The previous entity's connection is closed first, so cn only ever points at the current
        ' entity.
        If cn.State = ConnectionState.Open Then cn.Close()

        If cboBaseDatos.SelectedIndex <> -1 Then

            g_strConexion = "Data Source=" & m_strServidor & ";Initial Catalog=" & ItemData(Me.cboBaseDatos) & ";Persist Security Info=True;User ID=" & g_strInicioSesion & ";Password=" & g_strPWD & ";"

            cn.ConnectionString = g_strConexion
            cn.Open()

            ' Years come in descending order, so selecting index 0 picks the newest one and fires
            ' the year handler.
            Call SqlS.LlenarObjeto("contabilidad", "distinct anno_pre", "", "", "anno_pre DESC", Me.cboAño, g_strConexion)

            If cboAño.Items.Count > 0 Then
                cboAño.SelectedIndex = 0
            End If

        End If

Err_:
        If f_blnError() Then Exit Sub

    End Sub

    Private Sub cboAño_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAño.SelectedIndexChanged
        g_intAño = CInt(cboAño.Text)
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Process.Start("http://www.empresamodelo.example")
    End Sub


#End Region

End Class
