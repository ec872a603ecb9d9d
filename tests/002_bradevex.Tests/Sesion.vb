Imports System.Globalization
Imports System.Threading
Imports System.Windows.Forms

''' <summary>
''' The session the login leaves behind (company 127.0.0.1/sys_empresa, user admin, year 2026), set up as
''' frmInicioSesion2 sets it, for tests that start behind the licence check; plus small helpers.
''' </summary>
Friend Module Sesion
    Public Const Servidor As String = "127.0.0.1"
    Public Const BaseDatos As String = "sys_empresa"
    Public Const Anno As Integer = 2026

    ''' <summary>The program's default form instances (My.Forms), as its code uses them.</summary>
    Public ReadOnly Property Formas As Global.bradevex.My.MyProject.MyForms
        Get
            Return Global.bradevex.My.MyProject.Forms
        End Get
    End Property

    Public Function Conexion() As String
        Return "Data Source=" & Servidor & ";Initial Catalog=" & BaseDatos & ";Persist Security Info=False;Integrated Security=false;" &
               "User ID=" & Variables.g_strInicioSesion & ";Password=" & Variables.g_strPWD & ";Connect Timeout=60;"
    End Function

    ''' <summary>Sets the globals as the login does, opens cn and returns the main form (never shown: its Load holds the licence check).</summary>
    Public Function Iniciar() As mdinomina
        Thread.CurrentThread.CurrentCulture = New CultureInfo("es-CO")
        Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
        Variables.g_strConexion = Conexion()
        Red.g_strNombreServidor = Servidor
        Variables.g_strBaseDatos = BaseDatos
        Variables.g_intAño = Anno : Variables.g_intAñoTrabajo = Anno : Variables.g_intAñoActual = Anno
        Variables.g_strNombreUsuario = "admin" : Variables.g_strNombreCompleto = "ADMINISTRADOR DEL SISTEMA"
        Variables.g_intIdeUsuario = 1 : Variables.g_lngIdeUsuario = 1
        If Variables.cn.State <> ConnectionState.Open Then
            Variables.cn.ConnectionString = Variables.g_strConexion
            Variables.cn.Open()
        End If
        Dim principal As New mdinomina()
        Variables.ts = principal.tsBarra
        Return principal
    End Function

    ''' <summary>Opens a list form as the menu handlers do (MDI child of the main form) and lets it load.</summary>
    Public Function Abrir(Of T As Form)(Principal As mdinomina, Frm As T) As T
        Frm.MdiParent = Principal
        Ui.Show(Frm)
        Return Frm
    End Function

    ''' <summary>Fills the modal dialog of type T with Llenar when it opens and clicks its Aceptar button.</summary>
    Public Sub AlAbrir(Of T As Form)(a As DialogAnswerer, Llenar As Action(Of T), Optional Boton As String = "btnAceptar")
        a.Answer = DialogResult.Yes
        a.OnForm = Function(f)
                       If Not TypeOf f Is T Then Return False
                       Try
                           Llenar(DirectCast(f, T))
                           Ui.Ctl(Of Button)(f, Boton).PerformClick()
                       Catch ex As Exception
                           a.Messages.Add("Error: " & ex.ToString())
                           f.DialogResult = DialogResult.Cancel
                       End Try
                       Return True
                   End Function
    End Sub

    ''' <summary>Clicks a tool-strip/menu item of a form.</summary>
    Public Sub Clic(Frm As Form, Item As String)
        Ui.Item(Frm, Item).PerformClick()
        Ui.Pump(200)
    End Sub

    ''' <summary>Selects the item of a list box whose text is Texto.</summary>
    Public Sub Elegir(Cbo As ComboBox, Texto As String)
        For i = 0 To Cbo.Items.Count - 1
            If Cbo.Items(i).ToString() = Texto Then Cbo.SelectedIndex = i : Return
        Next
        Throw New ArgumentException(Texto & " not in " & Cbo.Name)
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
