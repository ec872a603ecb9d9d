<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The session the login (frmInicioSesion2) leaves behind for the seeded admin, and small reads of
''' the company database for the checks.
''' </summary>
Friend Module Sesion
    ''' <summary>The program's default form instances (My.Forms of sys_talento_humano).</summary>
    Friend ReadOnly Property Frm As sys_talento_humano.My.MyProject.MyForms
        Get
            Return sys_talento_humano.My.MyProject.Forms
        End Get
    End Property

    Friend Sub Iniciar()
        g_strTipoServidor = SQL_SERVER
        g_strBaseDatos = BaseDatos
        Red.g_strNombreServidor = Servidor
        g_strConexion = Conexion(g_strInicioSesion, g_strPWD)
        If cn.State <> ConnectionState.Open Then cn.ConnectionString = g_strConexion : cn.Open()
        g_strNombreUsuario = "admin" : g_strNombreCompleto = "ADMINISTRADOR DEL SISTEMA" : g_intIdeUsuario = 1
        g_intAñoTrabajo = Now.Year
        g_dtmFechaServidor = Now
    End Sub

    ''' <summary>The first column of the first row ("" for none or NULL); Valores are @p0, @p1...</summary>
    Friend Function Valor(sql As String, ParamArray Valores As Object()) As String
        Dim dt As New DataTable
        Using c As New SqlClient.SqlConnection(g_strConexion), a As New SqlClient.SqlDataAdapter(Comando(sql, c, Valores))
            a.Fill(dt)
        End Using
        Return If(dt.Rows.Count = 0, "", pg.f_strNulo(dt.Rows(0)(0)))
    End Function

    ''' <summary>Runs the statement on the program's connection; Valores are @p0, @p1...</summary>
    Friend Sub Ejecutar(sql As String, ParamArray Valores As Object())
        Comando(sql, cn, Valores).ExecuteNonQuery()
    End Sub

    ''' <summary>In a selector the "..." button opened (frmTerceroSeleccionar, frmCargoSeleccionar...): searches by name and picks the first row.</summary>
    Friend Sub Seleccionar(d As Form, nombre As String)
        Ui.Ctl(Of RadioButton)(d, "rbtNombre").Checked = True
        Ui.Ctl(Of TextBox)(d, "txtNombre").Text = nombre
        Ui.Ctl(Of Button)(d, "btnBuscar").PerformClick()
        Ui.Ctl(Of Button)(d, "btnSeleccionar").PerformClick()
    End Sub

    ''' <summary>Selects the item of a list box whose id is Id.</summary>
    Friend Sub Elegir(cbo As ComboBox, id As String)
        For i = 0 To cbo.Items.Count - 1
            If CStr(CallByName(cbo.Items(i), "ItemData", CallType.Get)) = id Then cbo.SelectedIndex = i : Exit Sub
        Next
        Throw New ArgumentException("No item " & id & " in " & cbo.Name)
    End Sub
End Module
