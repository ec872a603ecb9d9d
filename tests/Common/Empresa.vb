' In the global namespace, so that a test's Sql(...) finds this module before the imported namespace System.Data.Sql.
Namespace Global
    ''' <summary>
    ''' The company the tests' sessions log into, as the catalogue names it (server 127.0.0.1, database sys_empresa; user
    ''' admin, working year 2026), and the tests' own reads and writes of its database: each on a connection of its own,
    ''' the values given as @p0, @p1...
    ''' </summary>
    Public Module Empresa
        Public Const Servidor As String = "127.0.0.1"
        Public Const BaseDatos As String = "sys_empresa"
        Public Const Anno As Integer = 2026
        Public Const USUARIO As String = "admin", CONTRASEÑA As String = "admin"

        ''' <summary>The connection string the logins build for the company, with the program's database login.</summary>
        Public Function Conexion(Login As String, Clave As String, Optional Catalogo As String = BaseDatos) As String
            Return "Data Source=" & Servidor & ";Initial Catalog=" & Catalogo & ";Persist Security Info=False;Integrated Security=false;" &
                   "User ID=" & Login & ";Password=" & Clave & ";Connect Timeout=60;"
        End Function

        ''' <summary>A statement on a connection, its values given as @p0, @p1...</summary>
        Public Function Comando(Texto As String, Conexion As SqlConnection, ParamArray Valores As Object()) As SqlCommand
            Dim cmd As New SqlCommand(Texto, Conexion)
            For i = 0 To Valores.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, Valores(i))
            Next
            Return cmd
        End Function

        Public Function Sql(Texto As String, ParamArray Valores As Object()) As Integer
            Using c As New SqlConnection(Conexion(USUARIO, CONTRASEÑA)), cmd = Comando(Texto, c, Valores)
                c.Open()
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        Public Function Valor(Texto As String, ParamArray Valores As Object()) As Object
            Using c As New SqlConnection(Conexion(USUARIO, CONTRASEÑA)), cmd = Comando(Texto, c, Valores)
                c.Open()
                Return cmd.ExecuteScalar()
            End Using
        End Function

        Public Function Tabla(Texto As String, ParamArray Valores As Object()) As DataTable
            Using c As New SqlConnection(Conexion(USUARIO, CONTRASEÑA)), cmd = Comando(Texto, c, Valores)
                Dim dt As New DataTable
                Dim da As New SqlDataAdapter(cmd)
                da.Fill(dt)
                Return dt
            End Using
        End Function

        ''' <summary>A number for codes and names that no earlier run used.</summary>
        Private m_intUltimo As Integer
        Public Function Unico() As Integer
            m_intUltimo = Math.Max(m_intUltimo + 1, CInt(Now.Ticks \ 10000000 Mod 800000) + 100000)
            Return m_intUltimo
        End Function

        ''' <summary>Answers the next modal dialog of type T with Llenar (which clicks its button), after the answerer's tick.</summary>
        Public Function Dialogo(Of T As Form)(Llenar As Action(Of T)) As Func(Of Form, Boolean)
            Return Function(d)
                       If Not TypeOf d Is T Then Return False
                       d.BeginInvoke(New Action(Sub() Llenar(DirectCast(d, T))))
                       Return True
                   End Function
        End Function
    End Module
End Namespace
