''' <summary>
''' The session the login leaves behind (frmInicioSesion2: company 127.0.0.1/sys_empresa, user admin, year 2026),
''' set up the same way for tests that start behind the licence check, plus small database helpers.
''' </summary>
Public Module Sesion
    Public Function Conexion(Optional Catalogo As String = BaseDatos) As String
        Return Empresa.Conexion(Variables.g_strInicioSesion, Variables.g_strPWD, Catalogo)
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
End Module
