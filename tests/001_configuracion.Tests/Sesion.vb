''' <summary>
''' The session as the login leaves it (company of the catalogue, user admin, working year), the program's
''' default form instances, and direct reads of the company database for the checks.
''' </summary>
Public Module Sesion
    Public ReadOnly Programa As Type = GetType(configuracion.mdisysconfiguracion)

    ''' <summary>The connection string the login builds for the catalogue's company (127.0.0.1, sys_empresa).</summary>
    Public Function Conexion() As String
        Return "Data Source=127.0.0.1;Initial Catalog=sys_empresa;Persist Security Info=False;Integrated Security=false;User ID=" &
            CStr(Ui.GetGlobal(Programa, "g_strInicioSesion")) & ";Password=" & CStr(Ui.GetGlobal(Programa, "g_strPwd")) & ";Connect Timeout=60;"
    End Function

    ''' <summary>The program's default instance of a form (My.Forms), on the calling thread.</summary>
    Public Function Forma(Nombre As String) As Form
        Return DirectCast(Ui.Member(Ui.Member(Ui.TypeOfProgram(Programa, "MyProject"), "Forms"), Nombre), Form)
    End Function

    ''' <summary>Sets the globals as a successful login does and shows the main form, as the login does.</summary>
    Public Function Iniciar() As Form
        Ui.SetGlobal(Programa, "g_strConexion", Conexion())
        Ui.SetGlobal(Programa, "g_strBaseDatos", "sys_empresa")
        Ui.SetGlobal(Programa, "g_strNombreUsuario", "admin")
        Ui.SetGlobal(Programa, "g_strNombreCompleto", "ADMINISTRADOR DEL SISTEMA")
        Ui.SetGlobal(Programa, "g_intIdeUsuario", 1)
        For Each g In {"g_intAño", "g_intAñoTrabajo", "g_intAñoActual"}
            Ui.SetGlobal(Programa, g, 2026)
        Next
        Dim cn = DirectCast(Ui.GetGlobal(Programa, "cn"), SqlConnection)
        If cn.State <> ConnectionState.Closed Then cn.Close()
        cn.ConnectionString = Conexion()
        cn.Open()
        Return Ui.Show(Forma("mdisysconfiguracion"))
    End Function

    ''' <summary>
    ''' Clicks a menu item of a form. A child window is activated first, as the user's click on it does: the
    ''' forms set their menu's state on Activated (after a dialog, Mono has left it disabled).
    ''' </summary>
    Public Sub Clic(Form As Form, Item As String)
        If Form.IsMdiChild Then
            Ui.Invoke(Form, "OnActivated", EventArgs.Empty)
            Ui.Pump(50)
        End If
        Ui.Item(Form, Item).PerformClick()
        Ui.Pump()
    End Sub

    ''' <summary>Opens a list form from the main form's menu, as its handler does, and returns it.</summary>
    Public Function Abrir(Mdi As Form, Item As String, Nombre As String) As Form
        Clic(Mdi, Item)
        Ui.Pump(300)
        Return Mdi.MdiChildren.First(Function(f) f.Name = Nombre OrElse f.GetType().Name = Nombre)
    End Function

    Public Function Texto(Form As Control, Nombre As String) As TextBoxBase
        Return Ui.Ctl(Of TextBoxBase)(Form, Nombre)
    End Function

    Public Function Grilla(Form As Control, Nombre As String) As DataGridView
        Return Ui.Ctl(Of DataGridView)(Form, Nombre)
    End Function

    ''' <summary>Makes the row whose cell Columna holds Valor the grid's current row (the forms keep it on RowEnter).</summary>
    Public Sub Seleccionar(Grid As DataGridView, Columna As String, Valor As String)
        Dim Fila = Grid.Rows.Cast(Of DataGridViewRow)().First(Function(r) Convert.ToString(r.Cells(Columna).Value) = Valor)
        Grid.CurrentCell = Fila.Cells(Columna)
        Ui.Pump(50)
    End Sub

    ''' <summary>The report the last print handed to the viewer (frmReporteNet.g_Reporte).</summary>
    Public Reporte As CrystalDecisions.CrystalReports.Engine.ReportDocument

    ''' <summary>
    ''' Answers the form's registration dialog: Llenar fills it, then its Aceptar button is clicked. The report
    ''' viewer is closed after keeping its report in Reporte.
    ''' </summary>
    Public Sub AlAbrir(a As DialogAnswerer, Llenar As Action(Of Form))
        a.OnForm = Function(f)
                       If f.GetType().Name = "frmReporteNet" Then
                           Reporte = DirectCast(Ui.Member(f, "g_Reporte"), CrystalDecisions.CrystalReports.Engine.ReportDocument)
                           Return False
                       End If
                       ' Later, outside the answerer's timer tick, so that the dialogs the click opens get answered.
                       f.BeginInvoke(Sub()
                                         Llenar(f)
                                         Ui.Ctl(Of Button)(f, "btnAceptar").PerformClick()
                                     End Sub)
                       Return True
                   End Function
    End Sub

    Public Function Consulta(Sql As String, ParamArray Valores() As Object) As DataTable
        Using c As New SqlConnection(Conexion())
            c.Open()
            Dim cmd As New SqlCommand(Sql, c)
            For i = 0 To Valores.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, Valores(i))
            Next
            Dim t As New DataTable()
            t.Load(cmd.ExecuteReader())
            Return t
        End Using
    End Function

    Public Sub Ejecutar(Sql As String, ParamArray Valores() As Object)
        Using c As New SqlConnection(Conexion())
            c.Open()
            Dim cmd As New SqlCommand(Sql, c)
            For i = 0 To Valores.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, Valores(i))
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>A short code unused so far, for new rows.</summary>
    Public Function Codigo() As String
        Return (DateTime.Now.Ticks Mod 90000000 + 10000000).ToString()
    End Function
End Module
