<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The session the login leaves behind (frmInicioSesion2: company 127.0.0.1/sys_empresa, user admin, year 2026) and
''' what the main form's Load sets before its licence check (culture, toolbar, entity), set up the same way for tests
''' that start behind that check; plus small database helpers.
''' </summary>
Public Module Sesion
    Public Function Conexion(Optional Catalogo As String = BaseDatos) As String
        Return Empresa.Conexion(mdlVariable.g_strInicioSesion, mdlVariable.g_strPwd, Catalogo)
    End Function

    ''' <summary>Sets the globals as the login and mdiContabilidad_Load do; runs on the test's UI thread.</summary>
    Public Sub Iniciar()
        pg.EstablecerCulturaRegionalColombia()
        mdlVariable.g_strConexion = Conexion()
        mdlVariable.g_strConexion1 = Conexion("gerencie")
        Red.g_strNombreServidor = Servidor
        mdlVariable.g_strBaseDatos = BaseDatos
        mdlVariable.g_intAño = Anno : mdlVariable.g_intAñoTrabajo = Anno : mdlVariable.g_intAñoActual = Anno
        mdlVariable.g_strNombreUsuario = "admin" : mdlVariable.g_strNombreCompleto = "ADMINISTRADOR DEL SISTEMA"
        mdlVariable.g_intIdeUsuario = 1 : mdlVariable.g_lngIdeUsuario = "1"
        mdlVariable.g_strNombreEntidad = "COMERCIALIZADORA DEL VALLE DE PRUEBAS" : mdlVariable.g_strInformacion = "900000001-2"
        mdlVariable.g_strnormaniif = "S"
        mdlVariable.monedapais = "PESOS" : mdlVariable.monedapais1 = "PESO"
        mdlVariable.oculto = ""
        If mdlVariable.cn.State <> ConnectionState.Open Then
            mdlVariable.cn.ConnectionString = mdlVariable.g_strConexion
            mdlVariable.cn.Open()
        End If
        ' mdiContabilidad_Load: ts = tsBarra (the main form itself is never shown: its Load runs the licence check)
        mdlVariable.ts = Global.contabilidad.My.MyProject.Forms.mdiContabilidad.tsBarra
    End Sub


    ''' <summary>A small chart for the working year: cash and bank (auxiliary), revenue (auxiliary) and their parents.</summary>
    Public Sub PlanContable()
        Sql("DELETE FROM contabilidad WHERE anno_con = @p0 AND cod_cue LIKE @p1", Anno, "9%")
        For Each c In {({"9", "-", "CUENTAS DE PRUEBA", "N", "1"}), ({"91", "9", "DISPONIBLE DE PRUEBA", "N", "2"}),
                       ({"910505", "91", "CAJA DE PRUEBA", "S", "3"}), ({"911005", "91", "BANCO DE PRUEBA", "S", "3"}),
                       ({"914105", "91", "INGRESOS DE PRUEBA", "S", "3"})}
            Sql("INSERT INTO contabilidad (anno_con, cod_cue, cod_depende, cod_depende_niif, nom_cue, rec_mov, niv_cuenta, nat_cue, aux_ter, pid_ter, cod_cue_niif, nom_cue_niif, tradicional, niif) " &
                "VALUES (@p0, @p1, @p2, @p2, @p3, @p4, @p5, @p6, @p7, @p7, @p1, @p3, @p8, @p8)", Anno, c(0), c(1), c(2), c(3), CInt(c(4)), "D", "N", "S")
        Next
    End Sub
End Module
