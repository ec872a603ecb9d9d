<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The session frmInicioSesion leaves behind (the catalogue's company, the seeded user admin, the working year),
''' and the entity globals the main form's Load reads before its licence check; small reads of the database.
''' </summary>
Friend Module Sesion
    ''' <summary>The program's default form instances (one set per thread: read them inside Ui.Run).</summary>
    Friend ReadOnly Property Frm As almacen.My.MyProject.MyForms
        Get
            Return almacen.My.MyProject.Forms
        End Get
    End Property

    Friend Sub Iniciar()
        g_strConexion = Conexion(g_strInicioSesion, g_strPwd)
        If cn.State <> ConnectionState.Open Then cn.ConnectionString = g_strConexion : cn.Open()
        g_intAñoProcesar = Anno : g_intAñoTrabajo = Anno
        g_strNombreUsuario = USUARIO : g_strNombreCompleto = "ADMINISTRADOR DEL SISTEMA" : g_lngIdeUsuario = 1 : g_intIdeUsuario = 1
        Dim dt = SqlS.f_dtDataTable("SELECT * FROM configuracion", g_strConexion)
        g_strNombreEntidad = dt.Rows(0)("nom_entidad") : g_strnit = dt.Rows(0)("nit_entidad") : g_strInformacion = dt.Rows(0)("dat_entidad")
        g_strAfectarContabilidad = dt.Rows(0)("afectar_contabilidad_almacen") : g_strNormaniif = dt.Rows(0)("norma_niif")
        g_strNombreDepartamento = dt.Rows(0)("nom_departamento")
        If ts Is Nothing OrElse ts.IsDisposed Then ts = New ToolStrip()
    End Sub

    ''' <summary>
    ''' Opens a window as the main form's menu handlers do (.MdiParent = Me: .Show(): .Activate()). The main form
    ''' itself cannot be shown (its Load ends the program at the licence check), so a plain MDI container
    ''' stands in for it as the parent.
    ''' </summary>
    Friend Function Abrir(Of T As Form)(f As T) As T
        pg.EstablecerCulturaRegionalColombia()       ' dates are typed dd/MM/yyyy, as on the machines the program serves
        Dim host As New Form With {.IsMdiContainer = True, .Width = 1000, .Height = 700}
        host.Show()
        f.MdiParent = host
        f.Show()
        f.Activate()
        Ui.Pump()
        Return f
    End Function

    ''' <summary>First column of the first row of a query ("" when none); its values are @p0, @p1...</summary>
    Friend Function Valor(sql As String, ParamArray valores As Object()) As String
        Using c As New SqlClient.SqlConnection(g_strConexion), cmd = Comando(sql, c, valores)
            c.Open()
            Return pg.f_strNulo(cmd.ExecuteScalar()) & ""
        End Using
    End Function

    Friend Sub Ejecutar(sql As String, ParamArray valores As Object())
        Using cmd = Comando(sql, cn, valores)
            cmd.ExecuteNonQuery()
        End Using
    End Sub
End Module
