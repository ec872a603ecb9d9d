''' <summary>TH-07 job assignments, TH-02 payroll state, TH-01 sections, TH-08 user data, TH-12/13/15.</summary>
Public Class TalentoHumanoTests

    ''' <summary>A payroll person with a current assignment, two positions, a section and a cost centre.</summary>
    Private Shared Sub Persona(n As Integer)
        Ejecutar("INSERT INTO tercero(cod_ter, nit_ter, num_identificacion, nom_ter, pri_nombre, pri_apellido, cod_tipo, est_tercero, cod_cargo, salario_mensual) " &
                 "VALUES('P" & n & "', '" & n & "', '" & n & "', 'PERSONA " & n & "', 'PERSONA', '" & n & "', 'T', '1', 'A" & n & "', 1000000)")
        Ejecutar("INSERT INTO cargo(cod_cargo, nom_cargo) VALUES('A" & n & "', 'AUXILIAR " & n & "'), ('B" & n & "', 'JEFE " & n & "')")
        Ejecutar("INSERT INTO nom_nomina_seccion(ide_seccion, nom_seccion, ide_clase_nomina) VALUES(" & n & ", 'SECCION " & n & "', NULL)")
        Ejecutar("INSERT INTO centro_costo(cod_centro_costo, nom_centro_costo) VALUES('C" & n & "', 'CENTRO " & n & "')")
        Ejecutar("INSERT INTO thu_tercero_cargo(ide_tercero_cargo, cod_ter, cod_cargo, ide_seccion, cod_centro_costo, fec_ingreso, car_actual, sal_basico) " &
                 "VALUES(" & n & ", 'P" & n & "', 'A" & n & "', " & n & ", 'C" & n & "', '2020-01-01', 'S', 1000000)")
    End Sub

    <Fact>
    Public Sub NuevaAsignacion_CierraLaAnteriorYActualizaLaPersona()
        Sesion.Iniciar()
        Dim n = Unico()
        Persona(n)
        Ui.Run(Sub(a)
                   pg.EstablecerCulturaRegionalColombia()             ' as mdiMenu's Load does
                   g_blnEditando = False                               ' as frmAsignacionLaboral's Nuevo
                   Dim f = Ui.Show(Of frmAsignacionLaboralRegistro)(Frm.frmAsignacionLaboralRegistro)
                   f.txtNITTercero.Text = CStr(n) : Ui.Invoke(f, "BuscarTercero")
                   f.txtCodigoCargo.Text = "B" & n : Ui.Invoke(f, "BuscarCargo")
                   Elegir(f.cboSeccion, CStr(n)) : Elegir(f.cboCentroCosto, "C" & n) : Elegir(f.cboJefeActual, "P" & n)
                   f.mskFechaIngreso.Text = "01/02/2025" : f.mskFechaEgreso.Text = "31/01/2025"
                   f.txtValorSalario.Text = "2500000"
                   f.rbtCargoActualSi.Checked = True
                   f.btnAceptar.PerformClick()
               End Sub, DialogResult.Yes)
        Assert.Equal("N", Valor("SELECT car_actual FROM thu_tercero_cargo WHERE ide_tercero_cargo=" & n))
        Assert.Equal("2025-01-31", Valor("SELECT DATE_FORMAT(fec_egreso, '%Y-%m-%d') FROM thu_tercero_cargo WHERE ide_tercero_cargo=" & n))
        Assert.Equal("S", Valor("SELECT car_actual FROM thu_tercero_cargo WHERE cod_ter='P" & n & "' AND cod_cargo='B" & n & "'"))
        Assert.Equal("B" & n & " 2500000.00", Valor("SELECT CONCAT(cod_cargo, ' ', salario_mensual) FROM tercero WHERE cod_ter='P" & n & "'"))
    End Sub

    <Fact>
    Public Sub ActivarTerceroNomina_CambiaSuEstado()
        Sesion.Iniciar()
        Dim n = Unico()
        Persona(n)
        Ui.Run(Sub(a)
                   Dim f = Ui.Show(Of frmActivaTerceroNominaRegistro)(Frm.frmActivaTerceroNominaRegistro)
                   f.txtCodigo.Text = "P" & n : f.cboEstado.SelectedIndex = 2          ' Retirado
                   f.btnAceptar.PerformClick()
                   Assert.Equal(DialogResult.OK, f.DialogResult)
               End Sub)
        Assert.Equal("3", Valor("SELECT est_tercero FROM tercero WHERE cod_ter='P" & n & "'"))
    End Sub

    <Fact>
    Public Sub Especialidad_SeCreaYDevuelveSuCodigo()
        Sesion.Iniciar()
        Dim n = Unico()
        Dim codigo = ""
        Ui.Run(Sub(a)
                   g_blnEditando = False
                   a.OnForm = Function(d)
                                  Dim r = TryCast(d, frmespecialidadRegistro)
                                  If r Is Nothing Then Return False
                                  d.BeginInvoke(Sub()
                                                    r.txtCodigo.Text = "E" & n : r.txtNombre.Text = "ESPECIALIDAD " & n
                                                    r.btnAceptar.PerformClick()
                                                End Sub)
                                  Return True
                              End Function
                   Procedimientos.Crearespecialidad(codigo)
               End Sub)
        Assert.Equal("E" & n, codigo)
        Assert.Equal("ESPECIALIDAD " & n, Valor("SELECT nom_especialidad FROM especialidad WHERE cod_especialidad='E" & n & "'"))
    End Sub

    <Fact>
    Public Sub Menu_AcercaDeYVentanas()
        Sesion.Iniciar()
        Ui.Run(Sub(a)
                   Dim m = Ui.Show(Of mdiMenu)(Frm.mdiMenu)
                   Dim texto = ""
                   a.OnForm = Function(d)
                                  If TypeOf d IsNot frmAbout Then Return False
                                  texto = DirectCast(d, frmAbout).lblProducto.Text
                                  Return False
                              End Function
                   Ui.Item(m, "AcercaDe").PerformClick()
                   Assert.Equal("Talento Humano", texto)
               End Sub)
    End Sub
    <Fact>
    Public Sub MenuPrincipal_AbreConLaEntidadYSinErrores()
        Sesion.Iniciar()
        Dim a = Ui.Run(Sub()
                           Dim m = Ui.Show(Of mdiMenu)(Frm.mdiMenu)
                           Assert.Equal("COMERCIALIZADORA DEL VALLE DE PRUEBAS", g_strNombreEntidad)
                           Assert.Equal("admin", m.sstGeneral.Items("tsbUsuario").Text)
                       End Sub)
        Assert.Empty(a.Messages)
        Assert.NotEqual("", Valor("SELECT ver_instalada FROM version WHERE ide_programa=22"))
    End Sub

    <Fact>
    Public Sub Seccion_SeCreaConSuClaseDeNomina()
        Sesion.Iniciar()
        Dim n = Unico()
        Ejecutar("INSERT INTO nom_clase_nomina(ide_clase_nomina, nom_clase_nomina) VALUES(" & n & ", 'CLASE " & n & "')")
        Ui.Run(Sub(a)
                   g_blnEditando = False                               ' as frmSeccion's Nuevo
                   Dim f = Ui.Show(Of frmSeccionRegistro)(Frm.frmSeccionRegistro)
                   Elegir(f.cboClaseNomina, CStr(n))
                   f.txtNombreSeccion.Text = "SECCION NUEVA " & n
                   f.btnAceptar.PerformClick()
               End Sub, DialogResult.Yes)
        Assert.Equal(CStr(n), Valor("SELECT ide_clase_nomina FROM nom_nomina_seccion WHERE nom_seccion='SECCION NUEVA " & n & "'"))
    End Sub

    <Fact>
    Public Sub DatosDeUsuario_CambiaNombreYContraseñaDelQueIngreso()
        Sesion.Iniciar()
        Dim n = Unico()
        Ejecutar("INSERT INTO seg_usuario(ide_usuario, nom_usuario, nom_completo, con_usuario, adm_usuario, usuario_activo) VALUES(" & n & ", 'usu" & n & "', 'ANTES', '" & pg.MD5("vieja") & "', 'N', 'S')")
        g_strNombreUsuario = "usu" & n : g_strNombreCompleto = "ANTES" : g_intIdeUsuario = n
        Ui.Run(Sub(a)
                   Dim m = Ui.Show(Of mdiMenu)(Frm.mdiMenu)
                   Dim f = Ui.Show(Of frmUsuarioSistemaModificar)(Frm.frmUsuarioSistemaModificar)
                   f.txtContraseñaAnterior.Text = "vieja" : f.txtUsuarioNombreCompletoNuevo.Text = "DESPUES"
                   f.txtContraseña.Text = "nueva" : f.txtConfirmarContraseña.Text = "nueva"
                   Ui.Ctl(Of Button)(f, "btnAceptar").PerformClick()
                   Assert.Equal("DESPUES", m.sstGeneral.Items("tsbNomCompleto").Text)
               End Sub, DialogResult.Yes)
        Assert.Equal("DESPUES " & pg.MD5("nueva"), Valor("SELECT CONCAT(nom_completo, ' ', con_usuario) FROM seg_usuario WHERE ide_usuario=" & n))
    End Sub
    <Fact>
    Public Sub Herramientas_ReconectaRefrescaBuscaActualizacionYSale()
        Sesion.Iniciar()
        Dim a = Ui.Run(Sub(r)
                           Dim m = Ui.Show(Of mdiMenu)(Frm.mdiMenu)
                           Ui.Item(m, "tsmReconectar").PerformClick()
                           Assert.Equal(ConnectionState.Open, cn.State)
                           g_strNombreEntidad = ""
                           Ui.Item(m, "tmsRefrescarDatosEntidad").PerformClick()
                           Assert.Equal("COMERCIALIZADORA DEL VALLE DE PRUEBAS", g_strNombreEntidad)
                           Ui.Item(m, "BuscarActualizacionesToolStripMenuItem").PerformClick()   ' no update server: it just closes
                           Ui.Pump(300)
                           Assert.Empty(m.MdiChildren)
                           Ui.Item(m, "tsmSalir").PerformClick()
                           Assert.False(m.Visible)
                       End Sub, DialogResult.Yes)
        Assert.Contains("Conexión reestablecida.", a.Messages)
    End Sub
    <Fact>
    Public Sub HojasDeVida_BuscaPersonalPorNombre()
        Sesion.Iniciar()
        Dim n = Unico()
        Persona(n)
        Dim a = Ui.Run(Sub()
                           Dim m = Ui.Show(Of mdiMenu)(Frm.mdiMenu)
                           Ui.Item(m, "tsmPersonal").PerformClick()
                           Dim f = Frm.frmPersonal
                           f.rbtPersonal.Checked = True
                           f.txtNombre.Text = "PERSONA " & n
                           f.cboEstado.SelectedIndex = 0                       ' Activo
                           f.btnBuscar_Click(f.btnBuscar, EventArgs.Empty)    ' the search button (its panel may be folded)
                           Assert.Equal(1, f.dgvPersonal.RowCount)
                       End Sub)
        Assert.Empty(a.Messages)
    End Sub
End Class
