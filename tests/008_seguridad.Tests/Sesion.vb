''' <summary>
''' The session frmInicioSesion2 leaves behind (entity of the catalogue, seeded user admin), and small
''' reads of the company database for the checks.
''' </summary>
Friend Module Sesion
    ''' <summary>The program's default form instances (My.Forms of seguridad).</summary>
    Friend ReadOnly Property Frm As seguridad.My.MyProject.MyForms
        Get
            Return seguridad.My.MyProject.Forms
        End Get
    End Property

    Friend Const SYS As String = "sys"

    ''' <summary>The globals as the login leaves them for the user: admin, or sys (Configuración and Ventana are his alone).</summary>
    Friend Sub Iniciar(Optional usuario As String = USUARIO)
        g_strTipoServidor = SQL_SERVER
        g_strBaseDatos = BaseDatos
        Red.g_strNombreServidor = Servidor
        g_strConexion = Empresa.Conexion(g_strInicioSesion, g_strPwd)
        If cn.State <> ConnectionState.Open Then cn.ConnectionString = g_strConexion : cn.Open()
        g_strNombreUsuario = usuario : g_strNombreCompleto = If(usuario = SYS, "ADMINISTRADOR DE SEGURIDAD", "ADMINISTRADOR DEL SISTEMA")
        g_intIdeUsuario = If(usuario = SYS, 2, 1)
        g_intAñoTrabajo = Now.Year
    End Sub

    ''' <summary>First column of the first row of a query ("" when none); valores are its @p0, @p1...</summary>
    Friend Function Valor(sql As String, ParamArray valores() As Object) As String
        Dim dt As New DataTable
        Using c As New SqlClient.SqlConnection(g_strConexion)
            c.Open()
            dt.Load(Comando(sql, c, valores).ExecuteReader())
        End Using
        Return If(dt.Rows.Count = 0, "", pg.f_strNulo(dt.Rows(0)(0)))
    End Function

    Friend Sub Ejecutar(sql As String, ParamArray valores() As Object)
        Comando(sql, cn, valores).ExecuteNonQuery()
    End Sub
End Module
