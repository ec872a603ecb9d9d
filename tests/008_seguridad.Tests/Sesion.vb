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

    Friend Const USUARIO As String = "admin", CONTRASEÑA As String = "admin", SYS As String = "sys"

    ''' <summary>The globals as the login leaves them for the user: admin, or sys (Configuración and Ventana are his alone).</summary>
    Friend Sub Iniciar(Optional usuario As String = USUARIO)
        g_strTipoServidor = SQL_SERVER
        g_strBaseDatos = "sys_empresa"
        Red.g_strNombreServidor = "127.0.0.1"
        g_strConexion = "Data Source=127.0.0.1;Initial Catalog=sys_empresa;Persist Security Info=False;" &
            "Integrated Security=false;User ID=" & g_strInicioSesion & ";Password=" & g_strPwd & ";"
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

    Private Function Comando(sql As String, conexion As SqlClient.SqlConnection, valores() As Object) As SqlClient.SqlCommand
        Dim cmd As New SqlClient.SqlCommand(sql, conexion)
        For i = 0 To valores.Length - 1
            cmd.Parameters.AddWithValue("@p" & i, valores(i))
        Next
        Return cmd
    End Function

    ''' <summary>A number for names and ids that no earlier run used.</summary>
    Private m_intUltimo As Integer
    Friend Function Unico() As Integer
        m_intUltimo = Math.Max(m_intUltimo + 1, CInt(Now.Ticks \ 10000000 Mod 800000) + 100000)
        Return m_intUltimo
    End Function
End Module
