''' <summary>
''' The session the login leaves behind (frmInicioSesion2: company 127.0.0.1/sys_empresa, user admin, year 2026),
''' set up the same way for tests that start behind the licence check, plus small database helpers.
''' </summary>
Public Module Sesion
    Public Const Servidor As String = "127.0.0.1"
    Public Const BaseDatos As String = "sys_empresa"
    Public Const Anno As Integer = 2026

    Public Function Conexion(Optional Catalogo As String = BaseDatos) As String
        Return "Data Source=" & Servidor & ";Initial Catalog=" & Catalogo & ";Persist Security Info=False;Integrated Security=false;" &
               "User ID=" & Variables.g_strInicioSesion & ";Password=" & Variables.g_strPWD & ";Connect Timeout=60;"
    End Function

    ''' <summary>Sets the globals as the login does and opens cn; runs on the test's UI thread.</summary>
    Public Sub Iniciar()
        Thread.CurrentThread.CurrentCulture = New CultureInfo("es-CO")
        Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
        Variables.g_strConexion = Conexion()
        Variables.g_strConexion1 = Conexion("gerencie")
        Red.g_strNombreServidor = Servidor
        Variables.g_strBaseDatos = BaseDatos
        Variables.g_intAño = Anno : Variables.g_intAñoTrabajo = Anno : Variables.g_intAñoActual = Anno
        Variables.g_strNombreUsuario = "admin" : Variables.g_strNombreCompleto = "ADMINISTRADOR DEL SISTEMA"
        Variables.g_intIdeUsuario = 1 : Variables.g_lngIdeUsuario = 1
        ' a fresh connection per test, as after a login (closing it rolls back what an earlier test left open)
        If Variables.cn.State <> ConnectionState.Closed Then Variables.cn.Close()
        Variables.cn.ConnectionString = Variables.g_strConexion
        Variables.cn.Open()
        ' mdinomina_Load: ts = tsBarra (the MDI form itself stays closed: its Load runs the licence check)
        Variables.ts = Global.nomina.My.MyProject.Forms.mdinomina.tsBarra
    End Sub

    Public Function Sql(Texto As String, ParamArray Valores As Object()) As Integer
        Using c As New SqlConnection(Conexion()), cmd As New SqlCommand(Texto, c)
            For i = 0 To Valores.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, Valores(i))
            Next
            c.Open()
            Return cmd.ExecuteNonQuery()
        End Using
    End Function

    Public Function Valor(Texto As String, ParamArray Valores As Object()) As Object
        Using c As New SqlConnection(Conexion()), cmd As New SqlCommand(Texto, c)
            For i = 0 To Valores.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, Valores(i))
            Next
            c.Open()
            Return cmd.ExecuteScalar()
        End Using
    End Function
End Module
