' Logs a user into the warehouse application. ConfigINI reads a config file to pick the 32- or
' 64-bit embedded Firebird folder, and InformacionBaseDatos uses that folder to open a local
' Firebird database and fill the database combo. Choosing a database builds and opens the main
' connection g_strConexion and loads the work years. Accepting checks that all four fields are
' filled, looks the user up over that main connection, stores the user globals and swaps this form
' for the main window, so a database must be chosen before login can succeed.
Imports SySObjects.Requerido
Imports SySObjects.BaseDatos
Imports Fb = SySObjects.BaseDatos.Firebird
Imports Os.Win32
Imports System.IO

Public Class frmInicioSesion

    ''' <summary>
    ''' First line of config.ini; only its text from the ninth character on decides the Firebird
    ''' folder.
    ''' </summary>
    Dim m_strWindows As String
    Dim m_strRutaFb As String


    Private Sub ConfigINI()
        ' FileMode.Open throws if the file is missing; the error goes up to the Load handler,
        ' which then skips the database setup.
        Dim fsConfigIni = New FileStream(My.Application.Info.DirectoryPath & "\..\firebird\config.ini", FileMode.Open)
        Dim sr = New StreamReader(fsConfigIni)
        m_strWindows = sr.ReadLine
        ' Mid from position 9 returns the rest of the line, so only an exact "x86" tail picks the
        ' 32-bit folder; a shorter line or an empty file falls to x64.
        If Mid(m_strWindows, 9) = "x86" Then
            m_strRutaFb = My.Application.Info.DirectoryPath & "\..\firebird\Firebird_x86"
        Else
            m_strRutaFb = My.Application.Info.DirectoryPath & "\..\firebird\Firebird_x64"
        End If

        sr.Close()
        fsConfigIni.Close()


    End Sub

    Private Sub InformacionBaseDatos()
        ''INICIALIZACION DE LA CONEXION A LA BASE EN FIREBIRD
        g_strFb = "pooling=False;initial catalog=" & My.Application.Info.DirectoryPath & "\..\firebird\sys_apolo.gdb;character set=UNICODE_FSS;connection lifetime=30;server type=Embedded;user id=SYSDBA;password=MASTERKEY;client library=" & m_strRutaFb & "\fbembed.dll"
        ' The client library path comes from m_strRutaFb, so ConfigINI must run before this.
        cnFb.ConnectionString = g_strFb
        cnFb.Open()


        'LLENADO DE LA COMBO DE SERVIDORES DISPONIBLES
        Fb.LlenarObjeto("servidor_db", "descripcion", "base_datos, servidor", "", "", cboBaseDatos, g_strFb, -1)

    End Sub

    Public Function f_blnConexionExitosa() As Boolean
        ' Control falls into Err_Conexion on success as well, so f_blnError runs after every
        ' lookup; the result stays False unless a row was found.
        On Error GoTo Err_Conexion

        Dim _dtDatos As DataTable


        'EXTRAE LOS DATOS DEL USUARIO EN EL QUE LOS VALIDA UNICAMENTE EN EL SERVIDOR 
        _dtDatos = f_dtDataTable("SELECT * FROM VIEW_SEG_USUARIO WHERE Nom_Usuario = '" & Replace(txtUsuario.Text, "'", "''") & "' AND Con_Usuario = '" & MD5(txtContraseña.Text) & "'", g_strConexion)

        ' No rows means the name or the MD5 hash of the password did not match. Quotes in the name
        ' are doubled before the query.
        If _dtDatos.Rows.Count = 0 Then
            MsgBox("El usuario no se encuentra registrado.", vbInformation, g_strApp)
            txtUsuario.Focus()
            dtCerrar(_dtDatos)
            Exit Function
        Else

            f_blnConexionExitosa = True
            g_strNombreUsuario = _dtDatos.Rows(0)("Nom_Usuario")
            g_strNombreCompleto = _dtDatos.Rows(0)("Nom_Completo")
            g_lngIdeUsuario = _dtDatos.Rows(0)("Ide_Usuario")
            ' Keeps the same user id in both the long and the integer global.
            g_intIdeUsuario = g_lngIdeUsuario
            dtCerrar(_dtDatos)
        End If

Err_Conexion:
        f_blnError("")


    End Function

    ''' <summary>
    ''' Sets the quarter and the month within it from today's date; for example, August gives
    ''' quarter 3 and billing month 2.
    ''' </summary>
    Private Sub PeriodoActual()
        'Año y mes del sistema
        'Calculamos el trimestre actual
        'Calculamos el mes 
        'Según el el resultado nos devolverá un valor, este último lo pasaremos a la variable correspondiente
        Select Case Month(Now)
            Case 1, 2, 3
                g_bytTrimestre = 1
            Case 4, 5, 6
                g_bytTrimestre = 2
            Case 7, 8, 9
                g_bytTrimestre = 3
            Case 10, 11, 12
                g_bytTrimestre = 4
        End Select

        Select Case Month(Now)
            Case 1, 4, 7, 10
                g_bytMesFactura = 1
            Case 2, 5, 8, 11
                g_bytMesFactura = 2
            Case 3, 6, 9, 12
                g_bytMesFactura = 3
        End Select
    End Sub

    ''' <summary>
    ''' Like f_blnConexionExitosa, this falls through into its error label, so f_blnError runs on
    ''' every path.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        On Error GoTo Err_btnAceptar_Click
        'DETERMINARA SI LOS DATOS DE USUARIO SON CORRECTOS EN CASO AFIRMATIVO PASARA A LA CONEXION CON ADO
        If f_blnDatosCorrectos() = False Then Exit Sub
        If f_blnConexionExitosa() Then
            ' Hiding keeps this form alive; closing it would run FormClosed and dispose it.
            Me.Hide()
            mdisysalmacen.Show()

        End If

Err_btnAceptar_Click:
        f_blnError("")

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Close()

    End Sub

    ''' <summary>
    ''' Hooks the same shared KeyPress filter to the two text boxes and the two combos.
    ''' </summary>
    Private Sub EstablecerEventos()
        With Me
            'INICIA PARA DETERMINAR QUE SOLO SE ACEPTEN LETRAS EN LOS CAMPOS DE SOLO TEXTO CON LA FUNCION TextoRequerido
            AddHandler txtUsuario.KeyPress, New KeyPressEventHandler(AddressOf SySObjects.Requerido.TextoRequerido)
            AddHandler txtContraseña.KeyPress, New KeyPressEventHandler(AddressOf SySObjects.Requerido.TextoRequerido)
            AddHandler cboBaseDatos.KeyPress, New KeyPressEventHandler(AddressOf SySObjects.Requerido.TextoRequerido)
            AddHandler cboAño.KeyPress, New KeyPressEventHandler(AddressOf SySObjects.Requerido.TextoRequerido)
            'FIN DEL PROCESO DE LA FUNCION TextoRequerido
        End With

    End Sub

    Private Sub frmInicioSesion_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MyBase.Dispose()
    End Sub

    Private Sub Inicio_Sesion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        EstablecerEventos()


        ' The link starts at character 0 and spans the full length of the text, so the whole
        ' string is clickable.
        LinkLabel1.Links.Add(0, Len("www.proveedor-ejemplo.example"), "www.proveedor-ejemplo.example")
        txtContraseña.BackColor = Color.FromArgb(200, 228, 252)
        txtUsuario.BackColor = Color.FromArgb(200, 228, 252)
        cboAño.BackColor = Color.FromArgb(200, 228, 252)
        cboBaseDatos.BackColor = Color.FromArgb(200, 228, 252)

        ' The error handler is set only after the styling, so only config and database failures
        ' jump to the label and skip the button images.
        On Error GoTo Err_Inicio_Sesion_Load

        ConfigINI()

        InformacionBaseDatos()

        ' From here on, a missing image is ignored and the next line still runs.
        On Error Resume Next
        btnAceptar.Image = frmImg.img.Images("ok")
        btnCancelar.Image = frmImg.img.Images("prohibido")

Err_Inicio_Sesion_Load:
        f_blnError("")


    End Sub

    Private Sub frmInicioSesion_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Locks the window to the size of its background image on every resize; this needs
        ' BackgroundImage to be set.
        Me.Width = Me.BackgroundImage.Width
        Me.Height = Me.BackgroundImage.Height


    End Sub

    Private Sub frmInicioSesion_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

    End Sub

    Private Sub txtUsuario_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUsuario.GotFocus
        txtUsuario.SelectAll()
    End Sub

    Private Sub txtContraseña_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtContraseña.GotFocus
        txtContraseña.SelectAll()
    End Sub

    Private Sub txtUsuario_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUsuario.LostFocus
        txtUsuario.Text = txtUsuario.Text.Trim()
    End Sub

    Private Sub txtContraseña_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtContraseña.LostFocus
        txtContraseña.Text = txtContraseña.Text.Trim()
    End Sub

    Private Sub cboAño_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboAño.SelectedIndexChanged
        ' The combo text is converted to an integer, and the same year is copied into both
        ' globals.
        g_intAñoProcesar = cboAño.Text
        g_intAñoTrabajo = g_intAñoProcesar
    End Sub

    Private Sub cboBaseDatos_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBaseDatos.SelectedIndexChanged
        On Error GoTo Err_Conexion_cbo

        ' Closes any earlier connection so that picking another database reopens with the new
        ' string.
        If cn.State = ConnectionState.Open Then cn.Close()

        ' An index of -1 means nothing is selected, so no connection is built.
        If cboBaseDatos.SelectedIndex <> -1 Then
            Select Case g_strTipoServidor
                Case "SQL SERVER"
                    'ESTABLECIENDO LA CADENA DE CONEXION
                    g_strConexion = "Data Source=" & pg.ItemData1(cboBaseDatos) & ";Initial Catalog=" & pg.ItemData(cboBaseDatos) & ";Persist Security Info=False;Integrated Security=false;User ID=" & g_strInicioSesion & ";Password=" & g_strPwd & ";"
                    'Licencias (f_licencia)
                    g_strConexion1 = "Data Source=" & System.Configuration.ConfigurationManager.AppSettings("ServidorLicencias") & ";Initial Catalog=gerencie;Persist Security Info=False;Integrated Security=false;User ID=" & g_strInicioSesion & ";Password=" & g_strPwd & ";"
                ' For any other server type g_strConexion is left as it was, and the old string is
                ' reopened.
                Case "FIREBIRDSQL"
                    g_strConexion = "Server=" & pg.ItemData1(cboBaseDatos) & ";User ID=" & g_strInicioSesion & ";Password=" & g_strPwd & ";Database=" & pg.ItemData(cboBaseDatos) & ";"
            End Select

            cn.ConnectionString = g_strConexion
            cn.Open()

            ' Loads the distinct years from the contabilidad table, newest first, over the
            ' connection just opened.
            LlenarObjeto("contabilidad", "distinct anno_con", "", "", "anno_con DESC", cboAño, g_strConexion, 0)

        End If
Err_Conexion_cbo:

        f_blnError("")
    End Sub

    ''' <summary>
    ''' Checks the fields in order: user, password, database, year. It focuses the first empty one
    ''' and returns the default False; it returns True only when all four hold text.
    ''' </summary>
    Private Function f_blnDatosCorrectos() As Boolean
        'FUNCION QUE DETERMINA SI LOS CAMPOS VITALES PARA LA SESION SON CORRECTAS
        If txtUsuario.Text = "" Then
            MsgBox("Debe ingresar el nombre de usuario.", vbInformation, g_strApp)
            txtUsuario.Focus()

        ElseIf txtContraseña.Text = "" Then
            MsgBox("Debe ingresar una constraseña.", vbInformation, g_strApp)
            txtContraseña.Focus()

        ElseIf cboBaseDatos.Text = "" Then
            MsgBox("Debe seleccionar la base de datos con la cual desea trabajar.", vbInformation, g_strApp)
            cboBaseDatos.Focus()
        ElseIf cboAño.Text = "" Then
            MsgBox("Debe seleccionar el año sobre el que desea trabajar.", vbInformation, g_strApp)
            cboAño.Focus()


        Else
            Return True

        End If
    End Function


End Class
